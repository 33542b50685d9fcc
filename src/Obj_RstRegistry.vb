Imports Microsoft.Win32

''' <summary>
''' The settings of this installation, kept as named values under
''' HKEY_CURRENT_USER\Software\BeTrace. Consulta copies a value into the caller's variable and
''' leaves the variable as it was when the value is absent or cannot be converted, so defaults
''' set before the call survive (LerRegistry relies on this for ScrCharEmp).
''' </summary>
Public Class Obj_RstRegistry

    Public Const Chave As String = "Software\BeTrace"

    ''' <summary>
    ''' The raw value, or Nothing when the key or the value does not exist.
    ''' </summary>
    Private Shared Function Ler(nome As String) As Object
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Chave)
            If k Is Nothing Then Return Nothing
            Return k.GetValue(nome)
        End Using
    End Function

    Public Sub Consulta(nome As String, ByRef valor As String)
        Dim v As Object = Ler(nome)
        If v IsNot Nothing Then valor = CStr(v)
    End Sub

    ''' <summary>
    ''' A DWORD counts as True when it is not 0. Text accepts "True"/"False" and "1"/"0".
    ''' </summary>
    Public Sub Consulta(nome As String, ByRef valor As Boolean)
        Dim v As Object = Ler(nome)
        If v Is Nothing Then Exit Sub
        If TypeOf v Is Integer Then
            valor = CInt(v) <> 0
        Else
            Dim s As String = CStr(v).Trim
            Dim b As Boolean
            If Boolean.TryParse(s, b) Then
                valor = b
            ElseIf s = "1" OrElse s = "0" Then
                valor = (s = "1")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first character of the stored text. An empty text leaves the variable unchanged.
    ''' </summary>
    Public Sub Consulta(nome As String, ByRef valor As Char)
        Dim v As Object = Ler(nome)
        If v IsNot Nothing AndAlso CStr(v).Length > 0 Then valor = CStr(v)(0)
    End Sub

    Public Sub Consulta(nome As String, ByRef valor As Integer)
        Dim v As Object = Ler(nome)
        If v Is Nothing Then Exit Sub
        If TypeOf v Is Integer Then
            valor = CInt(v)
        Else
            Dim i As Integer
            If Integer.TryParse(CStr(v).Trim, i) Then valor = i
        End If
    End Sub

End Class
