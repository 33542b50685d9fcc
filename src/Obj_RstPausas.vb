Imports System.Data.SqlClient

''' <summary>
''' Pauses of a printing machine (M04_MaquinaPausas). A pause is open while dtmFimPausa is NULL,
''' and a machine has at most one open pause. Each pause keeps the machine movement and design
''' that were running when it started.
''' </summary>
Public Class Obj_RstPausas

    ''' <summary>
    ''' Opens a pause on the machine. Fails, with the reason in erro, when the machine already has
    ''' an open pause or the insert fails.
    ''' </summary>
    Public Function iniciaPausa(ByVal maquina As String, ByVal inicio As Date, ByVal utilizador As String, ByVal obs As String, ByRef erro As String) As Boolean
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Dim idAberta As Integer = 0
            If verificaPausaAberta(maquina, idAberta, cn) Then
                erro = "A máquina já tem uma pausa em aberto."
                Return False
            End If

            ' The machine's running movement, if any; 0 and no design when it is stopped.
            Dim idMovimento As Integer = 0
            Dim desenho As String = String.Empty
            Using cmd As New SqlCommand("SELECT TOP 1 IntId, StrCodDesenho FROM M04_MovimentosMaquina WHERE StrCodMaquina = @Maquina AND BitConcluida IS NULL ORDER BY IntId DESC", cn)
                cmd.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        idMovimento = CInt(dr("IntId"))
                        desenho = If(IsDBNull(dr("StrCodDesenho")), String.Empty, CStr(dr("StrCodDesenho")))
                    End If
                End Using
            End Using

            Using cmd As New SqlCommand("INSERT INTO M04_MaquinaPausas (strCodMaquina, IntIdMovimento, strCodDesenho, dtmInicioPausa, strObservacoes, strUserRegisto) VALUES (@Maquina, @IdMovimento, @Desenho, @Inicio, @Obs, @User)", cn)
                cmd.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
                cmd.Parameters.Add("@IdMovimento", SqlDbType.Int).Value = idMovimento
                cmd.Parameters.Add("@Desenho", SqlDbType.NVarChar).Value = desenho
                cmd.Parameters.Add("@Inicio", SqlDbType.DateTime).Value = inicio
                cmd.Parameters.Add("@Obs", SqlDbType.NVarChar).Value = If(obs, String.Empty)
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(utilizador, String.Empty)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            erro = ex.Message
            Return False
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Closes the pause idMov now. Fails when no open pause has that id.
    ''' </summary>
    Public Function finalizaPausa(ByVal idMov As Integer, ByVal utilizador As String, ByRef erro As String) As Boolean
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("UPDATE M04_MaquinaPausas SET dtmFimPausa = GETDATE(), strUserAlteracao = @User WHERE intId = @Id AND dtmFimPausa IS NULL", cn)
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(utilizador, String.Empty)
                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = idMov
                If cmd.ExecuteNonQuery() = 0 Then
                    erro = "Não existe pausa em aberto com o id " & idMov & "."
                    Return False
                End If
            End Using
            Return True
        Catch ex As Exception
            erro = ex.Message
            Return False
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' True when the machine has an open pause; idMov then holds the newest one's id.
    ''' </summary>
    Public Function verificaPausaAberta(ByVal maquina As String, ByRef idMov As Integer) As Boolean
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Return verificaPausaAberta(maquina, idMov, cn)
        Catch ex As Exception
            Return False
        Finally
            cn.Close()
        End Try
    End Function

    Private Function verificaPausaAberta(ByVal maquina As String, ByRef idMov As Integer, cn As SqlConnection) As Boolean
        Using cmd As New SqlCommand("SELECT TOP 1 intId FROM M04_MaquinaPausas WHERE strCodMaquina = @Maquina AND dtmFimPausa IS NULL ORDER BY intId DESC", cn)
            cmd.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
            Dim res As Object = cmd.ExecuteScalar
            If res Is Nothing OrElse IsDBNull(res) Then Return False
            idMov = CInt(res)
            Return True
        End Using
    End Function

End Class
