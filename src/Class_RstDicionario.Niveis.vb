Imports System.Data.SqlClient

Partial Public Class Class_RstDicionario

    ''' <summary>
    ''' The level a profile needs for one control of a form, from the dictionary levels of that
    ''' form and field (the lowest when several languages carry one). A control with no level
    ''' requires none, so 0 is returned, as it is when the database cannot be read.
    ''' </summary>
    Public Shared Function GetNivel(nomeForm As String, nomeControlo As String) As Integer
        Dim nivel As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conecçaolog)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT MIN(intNivel) FROM USR_Rst3_View_DicionarioNiveis WHERE strForm = @nomeForm AND strCampo = @nomeCampo"
            cmd.Parameters.AddWithValue("@nomeForm", If(nomeForm, String.Empty))
            cmd.Parameters.AddWithValue("@nomeCampo", If(nomeControlo, String.Empty))
            Dim res As Object = cmd.ExecuteScalar
            If res IsNot Nothing AndAlso Not IsDBNull(res) Then nivel = CInt(res)
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Return nivel
    End Function

    ''' <summary>
    ''' GetNivelFormulario on a connection the caller already holds (and its transaction). With
    ''' no connection it opens its own, as the two-argument form does.
    ''' </summary>
    Public Shared Function GetNivelFormulario(idPerfil As Integer, nomeForm As String, conn As SqlConnection, trans As SqlTransaction) As Integer
        If conn Is Nothing Then Return GetNivelFormulario(idPerfil, nomeForm)

        Dim habilitador As Integer = 1
        Using cmd As New SqlCommand("SELECT intNivel FROM USR_RST3_PerfisFormularios WHERE intIdPerfil = @idPerfil AND strNomeFormulario = @nomeForm", conn, trans)
            cmd.Parameters.AddWithValue("@idPerfil", idPerfil)
            cmd.Parameters.AddWithValue("@nomeForm", If(nomeForm, String.Empty))
            Try
                Dim res As Object = cmd.ExecuteScalar
                If res IsNot Nothing AndAlso Not IsDBNull(res) Then habilitador = CInt(res)
            Catch ex As Exception
            End Try
        End Using
        Return habilitador
    End Function

    ''' <summary>
    ''' GetFormPermissions on a connection the caller already holds (and its transaction). With no
    ''' connection it opens its own, as the five-argument form does.
    ''' </summary>
    Public Shared Sub GetFormPermissions(idPerfil As Integer, nomeForm As String, ByRef bitCriar As Boolean, ByRef bitAlterar As Boolean, ByRef bitEliminar As Boolean, conn As SqlConnection, trans As SqlTransaction)
        If conn Is Nothing Then
            GetFormPermissions(idPerfil, nomeForm, bitCriar, bitAlterar, bitEliminar)
            Exit Sub
        End If

        Using cmd As New SqlCommand("SELECT bitCriar, bitAlterar, bitEliminar FROM USR_RST3_PerfisFormularios WHERE intIdPerfil = @idPerfil AND strNomeFormulario = @nomeForm", conn, trans)
            cmd.Parameters.AddWithValue("@idPerfil", idPerfil)
            cmd.Parameters.AddWithValue("@nomeForm", If(nomeForm, String.Empty))
            Try
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        bitCriar = CBool(dr("bitCriar"))
                        bitAlterar = CBool(dr("bitAlterar"))
                        bitEliminar = CBool(dr("bitEliminar"))
                    Else
                        bitCriar = False : bitAlterar = False : bitEliminar = False
                    End If
                End Using
            Catch ex As Exception
                bitCriar = False : bitAlterar = False : bitEliminar = False
            End Try
        End Using
    End Sub

End Class
