' Keeps one row of USR_RST2_T1003Perfis in step with an in-memory profile. Inicializa or the
' properties fill the id, name and active flag, and Novo, Alterar and Remove insert, update or
' delete the row from those values. Each method opens its own connection with conexaolog and
' reports any error in a message box rather than raising it.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Public Class Class_RstPerfil

    Private IntT1003Idperfil As Integer
    Private StrT1003NomePerfil As String
    Private BitT1003Activo As Boolean

    Public Property IdPerfil() As Integer
        Get
            Return Me.IntT1003Idperfil
        End Get
        Set(ByVal value As Integer)
            Me.IntT1003Idperfil = value
        End Set
    End Property
    Public Property NomePerfil() As String
        Get
            Return Me.StrT1003NomePerfil
        End Get
        Set(ByVal value As String)
            Me.StrT1003NomePerfil = value
        End Set
    End Property
    Public Property Activo() As Boolean
        Get
            Return Me.BitT1003Activo
        End Get
        Set(ByVal value As Boolean)
            Me.BitT1003Activo = value
        End Set
    End Property


    ''' <summary>
    ''' This is an ordinary method, not a constructor, so callers must run it or set the properties
    ''' before Novo, Alterar or Remove.
    ''' </summary>
    Sub Inicializa(ByVal IntT1003IdPerfil As Integer, ByVal StrT1003NomePerfil As String, ByVal BitT1003Activo As Boolean)
        Me.IntT1003Idperfil = IntT1003IdPerfil
        Me.StrT1003NomePerfil = StrT1003NomePerfil
        Me.BitT1003Activo = BitT1003Activo
    End Sub
    ''' <summary>
    ''' Inserts a profile with only its name and flag. IdPerfil is neither sent nor updated
    ''' afterwards, so Alterar or Remove need the id set separately.
    ''' </summary>
    Public Sub Novo()
        Dim cx As New SqlConnection
        Try
            Dim str1 As String
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx


            str1 = "insert into USR_RST2_T1003Perfis (StrT1003NomePerfil,BitT1003Activo)"

            ' The flag goes in as quoted True or False, which SQL Server converts to a bit.
            str1 = str1 + "VALUES (@NomePerfil , '" & (Me.BitT1003Activo) & "')"

            comando.CommandText = str1
            comando.Parameters.AddWithValue("@NomePerfil", If(Me.StrT1003NomePerfil, ""))
            comando.ExecuteNonQuery()
            cx.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        Finally
            cx.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row whose id equals IntT1003Idperfil. It leaves the profile's rows in
    ''' USR_Rst2_T1005MenusAcessos untouched; those are removed by RemoveAcesso in Class_RstMenus.
    ''' </summary>
    Public Sub Remove()
        Dim cx As New SqlConnection
        Try
            Dim str1 As String
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx
            str1 = "delete USR_RST2_T1003Perfis where IntT1003Idperfil=" & Me.IntT1003Idperfil
            comando.CommandText = str1
            comando.ExecuteNonQuery()
            cx.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        Finally
            cx.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the name and active flag of the row whose id equals IntT1003Idperfil. If no row
    ''' matches, nothing changes and no message is shown.
    ''' </summary>
    Public Sub Alterar()
        Dim cx As New SqlConnection
        Try
            Dim str1 As String
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx
            str1 = "update USR_RST2_T1003Perfis set strt1003NomePerfil=@NomePerfil, bitt1003activo='" & Me.BitT1003Activo & "' where IntT1003Idperfil=" & Me.IntT1003Idperfil

            comando.CommandText = str1
            comando.Parameters.AddWithValue("@NomePerfil", If(Me.StrT1003NomePerfil, ""))
            comando.ExecuteNonQuery()
            cx.Close()


        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        Finally
            cx.Close()
        End Try
    End Sub

End Class
