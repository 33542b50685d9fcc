''' <summary>
''' Describes one Tbl_Campos row (field name, variable name and object) and loads all such rows
''' through GetCampos. GetCampos builds fresh instances for its list, so the calling instance's own
''' properties are neither read nor changed.
''' </summary>
Public Class Class_CmpCampos

    Private strNomeCampo As String = String.Empty
    Private strNomeVariavel As String = String.Empty
    Private strObjecto As String = String.Empty

    Public Property nomeCampo() As String
        Get
            Return Me.strNomeCampo
        End Get
        Set(ByVal value As String)
            Me.strNomeCampo = value
        End Set
    End Property

    Public Property nomeVariavel() As String
        Get
            Return Me.strNomeVariavel
        End Get
        Set(ByVal value As String)
            Me.strNomeVariavel = value
        End Set
    End Property

    Public Property objecto() As String
        Get
            Return Me.strObjecto
        End Get
        Set(ByVal value As String)
            Me.strObjecto = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the rows sorted by nomeCampo. On any error it logs under "GETCAMPOS" and returns the
    ''' rows read so far, which is an empty list if the open failed.
    ''' </summary>
    Public Function GetCampos() As List(Of Class_CmpCampos)

        Dim lstCampos As New List(Of Class_CmpCampos)

        Dim myConn As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conecçao)
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim myRst As SqlClient.SqlDataReader

        Try
            myConn.Open()
            myCmd.Connection = myConn
            myCmd.CommandText = "SELECT strNomeCampo, strNomeVariavel, strObjecto FROM Tbl_Campos"

            myRst = myCmd.ExecuteReader

            ' The outer loop advances with NextResult, so rows from any further result set are
            ' appended as well.
            Do
                Do While myRst.Read
                    Dim cCampo As New Class_CmpCampos

                    ' A NULL column cannot convert to String. The conversion raises an error,
                    ' which stops reading and lands in the Catch.
                    cCampo.nomeCampo = myRst("strNomeCampo")
                    cCampo.nomeVariavel = myRst("strNomeVariavel")
                    cCampo.objecto = myRst("strObjecto")

                    lstCampos.Add(cCampo)
                Loop
            Loop While myRst.NextResult
            myRst.Close()

            ' String.CompareTo compares by the current culture, not by ordinal code points.
            lstCampos.Sort(Function(x, y) x.nomeCampo.CompareTo(y.nomeCampo))

        Catch ex As Exception
            Log("ERRO: " & ex.Message & vbNewLine & "FONTE: " & ex.Source & vbNewLine & "DETALHE: " & ex.StackTrace, "GETCAMPOS")
        Finally
            myConn.Close()
            myRst = Nothing
            myCmd = Nothing
            myConn = Nothing
        End Try

        Return lstCampos

    End Function

End Class
