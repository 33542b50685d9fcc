' Holds the application-wide settings as shared fields and offers shared helpers used across forms
' and data classes. LerRegistry fills the server, database, credential and terminal settings by
' name, derives EtiEmpresa and a default ScrCharEmp, and then rebuilds the two connection strings.
' conecçao is the string that Class_RstEstante and Class_RstLocalizacao open. The remaining
' helpers format values for SQL text built by concatenation, filter keystrokes in text boxes,
' resize images and read hardware identifiers.
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports System.Management
Imports System.Data.SqlClient
Imports Eticadata.ERP
Public Class Class_RstGlobais
    Public Shared BDLog As String
    Public Shared BDados As String = ""
    Public Shared NomeEmpresa As String = ""
    Public Shared EtiEmpresa As String = ""
    Public Shared Sistema As String
    Public Shared BdRst As String
    Public Shared TipoSQL As String
    Public Shared Server As String
    Public Shared usersql As String
    Public Shared Pass As String
    Public Shared Exercicio As String
    Public Shared ErpURL As String
    Public Shared CodRegCodipor As String
    Public Shared CodPaisEAN As String
    Public Shared secçao As String
    Public Shared Impressora As String
    Public Shared Mail_To As String
    Public Shared Mail_BCC As String = "support@software.example"
    Public Shared Mail_CC As String
    Public Shared CPU_ID As String
    Public Shared MacAddress As String
    ''' <summary>
    ''' Built once at type initialization, when Server, BdRst, usersql and Pass are still Nothing,
    ''' so it holds empty values until LerRegistry, actualizaConecao or acturalizaconecçao rebuilds
    ''' it. Any later change to those fields also needs one of those calls.
    ''' </summary>
    Public Shared conecçao As String = If("Data Source=" & Class_RstGlobais.Server & ";Initial Catalog=" & Class_RstGlobais.BdRst & "; user=" & Class_RstGlobais.usersql & "; password=" & Class_RstGlobais.Pass, "")
    Public Shared conecçaolog As String = If("Data Source=" & Class_RstGlobais.Server & ";Initial Catalog=" & Class_RstGlobais.BDLog & "; user=" & Class_RstGlobais.usersql & "; password=" & Class_RstGlobais.Pass, "")
    Public Shared PathAnexosRoot As String = ""
    Public Shared PathImagensRoot As String = ""
    Public Shared myEtiApp As New EtiAplicacao
    '/////////////////////////////////////////////----Globais----////////////////////////////////////////////////
    Public Shared InfoVersao As String

    Public Shared GlobalUtilizador As String
    Public Shared GlobalUtilizadorNome As String
    Public Shared GlobalIDUtilizador As Integer
    Public Shared GlobalSuperUtilizador As Boolean
    Public Shared GlobalAdministrador As Boolean
    Public Shared GlobalUtilizadorFormulas As Boolean
    Public Shared GlobalUtilizadorLingua As String
    Public Shared GlobalIdPerfil As Integer

    '-----------------------------------------UTILIZADOR-ETICADATA-----------------------------------------------
    Public Shared GlobalUtilizadoreticadata As String
    Public Shared GlobalPassEticadata As String
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '''''''''Definiçoes Scr
    Public Shared ScrArmazem As String = "" 'Código do Armazem - Opção Config.
    ''' <summary>
    ''' vbNullChar marks the value as not set. LerRegistry replaces it with "E" when the read leaves
    ''' it unset.
    ''' </summary>
    Public Shared ScrCharEmp As Char = vbNullChar   'Carácter da Empresa - Opção Config.

    'Variaveis Scr - Por Actualizar
    Public Shared Versao As String '  Versão da Base de Dados

    'Global´s Verificação Inactividade
    Public Shared Teclado As Boolean '  Definição da opção de visualiar o teclado no login
    ''' <summary>
    ''' Each Consulta call pairs a stored value name with the shared field it feeds. The connection
    ''' strings are rebuilt last so they use the server, catalogs and credentials just read.
    ''' </summary>
    Public Shared Sub LerRegistry()
        Dim myreg As New Obj_RstRegistry
        myreg.Consulta("SQLServer", Server)
        myreg.Consulta("ERPBDados", BDados)
        myreg.Consulta("PathAnexosRoot", PathAnexosRoot)
        myreg.Consulta("PathImagensRoot", PathImagensRoot)
        myreg.Consulta("ScrBDados", BdRst)
        myreg.Consulta("ERPSeccao", secçao)
        myreg.Consulta("ERPExercicio", Exercicio)
        myreg.Consulta("ERPSistema", Sistema)
        myreg.Consulta("SqlUser", usersql)
        myreg.Consulta("SqlPass", Pass)
        myreg.Consulta("ScrCdgRegCodipor", CodRegCodipor)
        myreg.Consulta("ScrCdgPaisEAN", CodPaisEAN)
        myreg.Consulta("ScrSistema", BDLog)
        myreg.Consulta("ERPUser", GlobalUtilizadoreticadata)
        myreg.Consulta("ERPPass", GlobalPassEticadata)
        myreg.Consulta("ScrPrintDefault", Impressora)
        myreg.Consulta("ScrToutchScreen", Teclado)

        ' Drops the first four characters of BDados, so a ten-character BDados gives its last six.
        ' BDados needs at least four characters, because Right with a negative length raises an
        ' ArgumentException.
        EtiEmpresa = Right(BDados, Len(BDados) - 4)

        myreg.Consulta("ScrArmazemMaq", ScrArmazem)
        myreg.Consulta("ScrCharEmpresa", ScrCharEmp)

        myreg.Consulta("ErpURL", ErpURL)

        If ScrCharEmp = vbNullChar Then ScrCharEmp = "E"

        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdRst & "; user=" & usersql & "; password=" & Pass, "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass, "")
    End Sub

    Public Shared Sub actualizaConecao()
        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdRst & "; user=" & usersql & "; password=" & Pass, "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass, "")
    End Sub
    Public Shared Sub acturalizaconecçao()
        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdRst & "; user=" & usersql & "; password=" & Pass, "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass, "")

        ' Unlike LerRegistry, keeps at most five characters after dropping the first four, so a
        ' ten-character BDados gives characters five through nine.
        EtiEmpresa = Left(Right(BDados, Len(BDados) - 4), 5)


    End Sub
    ''' <summary>
    ''' Instance member, so it needs a Class_RstGlobais object. DBNull.Value becomes String.Empty.
    ''' Any other value goes through CType to String, so Nothing stays Nothing.
    ''' </summary>
    Public Function NullToEmpty(ByVal IsValueNull As Object) As String

        If IsDBNull(IsValueNull) = True Then
            Return String.Empty

        Else
            Return CType(IsValueNull, String)

        End If

    End Function
    ''' <summary>
    ''' Uses the first adapter in the order GetAllNetworkInterfaces returns.
    ''' PhysicalAddress.ToString gives the bytes as hex digits with no separators. An empty adapter
    ''' array raises IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetMacAddress() As String
        Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()

        Return nics(0).GetPhysicalAddress.ToString

    End Function

    ''' <summary>
    ''' Turns a decimal written with a comma into SQL literal form, so "12,5" becomes "12.5". A
    ''' Nothing value makes Replace throw; the exception is swallowed and Nothing is returned.
    ''' </summary>
    Public Shared Function DoubleToQuery(ByVal Value As String) As String
        Try
            Value = Value.Replace(",", ".")
        Catch ex As Exception
        End Try
        Return Value
    End Function

    ''' <summary>
    ''' Returns text ready to concatenate into SQL: either a quoted date, with time when returnTime
    ''' is True, or the unquoted word NULL. Comparing a Date to Nothing tests for the default Date
    ''' value, so an unset Date becomes NULL.
    ''' </summary>
    Public Shared Function DateToQuery(ByVal value As Date, Optional returnTime As Boolean = True) As String
        Dim result As String = String.Empty
        Try
            If value = Nothing Then
                result = "NULL"
            Else
                If returnTime Then result = "'" & Format(value, "yyyy-MM-dd HH:mm:ss") & "'" Else result = "'" & Format(value, "yyyy-MM-dd") & "'"
            End If
        Catch ex As Exception
            result = "NULL"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The result is not quoted, so the caller wraps it in quotes. Each quote becomes a closing
    ''' quote, + char(39) +, and a reopening quote. For example, a'b wrapped this way reads 'a' +
    ''' char(39) + 'b', which rebuilds the apostrophe in SQL. Nothing gives String.Empty.
    ''' </summary>
    Public Shared Function StringToQuery(ByVal value As String) As String
        Dim result As String = String.Empty
        If value IsNot Nothing Then result = value.Replace("'", "' + char(39) + '")
        Return result
    End Function

    ''' <summary>
    ''' Reads the Win32_Processor instances through WMI and keeps the first ProcessorId that is not
    ''' empty. Later processors are visited but ignored.
    ''' </summary>
    Public Shared Function GetCPU_IP() As String
        Dim StrResult As String = String.Empty
        Dim myInfo As New System.Management.ManagementClass("Win32_Processor")
        Dim MyCollection As ManagementObjectCollection = myInfo.GetInstances()
        For Each MyObject As ManagementObject In MyCollection
            If StrResult = String.Empty Then
                StrResult = MyObject.Properties("ProcessorId").Value.ToString()
            End If
        Next
        Return StrResult
    End Function

#Region "Validações de Keypresse"

    ''' <summary>
    ''' Returns True when the keystroke should be rejected. Control keys and digits are accepted. A
    ''' "." or "," is accepted only while sender.Text has neither, so with "3.1" typed a "," is
    ''' rejected. sender is used late bound and must expose Text.
    ''' </summary>
    Public Shared Function validaTextBoxsDecimais(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim erro As Boolean = False

        If Not Char.IsControl(e.KeyChar) Then
            erro = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 _
                           Or ((e.KeyChar = "." Or e.KeyChar = ",") _
                              And (sender.Text.IndexOf(".") = -1 _
                              And sender.Text.IndexOf(",") = -1)))
        End If

        Return erro
    End Function

    ''' <summary>
    ''' Returns True for any non-control key that is not a digit, so only digits and control keys
    ''' such as backspace pass.
    ''' </summary>
    Public Shared Function validaTextBoxsNumeric(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        Dim erro As Boolean = False
        If Not Char.IsControl(e.KeyChar) Then
            erro = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8)
        End If
        Return erro
    End Function

#End Region

    Public Shared Function InsereNoLog(ByVal Status As Boolean, ByVal Acao As String, ByVal Erro As Boolean) As Integer
        Try
        Catch ex As Exception
            MsgBox(ex.InnerException.Message)
        End Try
        Return 1
    End Function

    ''' <summary>
    ''' Does nothing unless Teclado, read by LerRegistry, is True. The text is copied only when the
    ''' keyboard form reports no cancel. The optional Enter is sent through SendKeys after the modal
    ''' dialog has closed, so it reaches whatever control has focus at that point.
    ''' </summary>
    Public Shared Sub callTeclado(ByRef sender As Object, Optional sendEnter As Boolean = False)
        If Class_RstGlobais.Teclado = True Then
            Dim formulario As New FormRstTeclado
            formulario.ShowDialog()
            If Not formulario.cancel Then
                sender.Text = formulario.TextBox1.Text
                If sendEnter Then SendKeys.Send("{ENTER}")
            End If
            formulario.Dispose()
            formulario = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fits the image inside a MaxSize square by setting the longer side to MaxSize and keeping the
    ''' ratio. For example, 1000x500 with MaxSize 500 gives 500x250, and 750x1000 gives 375x500. A
    ''' new Bitmap is made even when no scaling is needed, and the loaded image is disposed.
    ''' Exceptions are swallowed, and the result is Nothing if loading fails.
    ''' </summary>
    Public Shared Function resizeImg(pathFile As String, Optional MaxSize As Integer = 500) As Image
        Dim result As Image = Nothing
        Try
            result = getImageFromFile(pathFile)
            Dim ImageW As Integer = result.Width
            Dim ImageH As Integer = result.Height
            Dim NewW As Integer = 0
            Dim NewH As Integer = 0
            If ImageW <= MaxSize And ImageH <= MaxSize Then
                NewW = ImageW
                NewH = ImageH
            Else
                If ImageW > ImageH Then
                    NewW = MaxSize
                    NewH = (NewW * ImageH) / ImageW
                Else
                    NewH = MaxSize
                    NewW = (NewH * ImageW) / ImageH
                End If
            End If
            Dim newSize = New Size(NewW, NewH)

            Dim original As Image = result
            result = New Bitmap(original, newSize)
            original.Dispose()
        Catch ex As Exception

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Uses the same sizing rule as the path overload, but the passed image is not disposed, so the
    ''' caller still owns it. A Nothing img yields Nothing.
    ''' </summary>
    Public Shared Function resizeImg(img As Image, Optional MaxSize As Integer = 500) As Image
        Dim result As Image = Nothing
        Try
            result = img
            Dim ImageW As Integer = result.Width
            Dim ImageH As Integer = result.Height
            Dim NewW As Integer = 0
            Dim NewH As Integer = 0
            If ImageW <= MaxSize And ImageH <= MaxSize Then
                NewW = ImageW
                NewH = ImageH
            Else
                If ImageW > ImageH Then
                    NewW = MaxSize
                    NewH = (NewW * ImageH) / ImageW
                Else
                    NewH = MaxSize
                    NewW = (NewH * ImageW) / ImageH
                End If
            End If
            Dim newSize = New Size(NewW, NewH)

            result = New Bitmap(result, newSize)
        Catch ex As Exception

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Copies the decoded image into a new Bitmap while the stream is still open. The returned
    ''' image therefore does not depend on the stream, and the file is released when the Using
    ''' blocks end. Errors from opening or decoding reach the caller.
    ''' </summary>
    Public Shared Function getImageFromFile(path As String) As Image
        Dim result As Image = Nothing
        Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Using img As Image = Image.FromStream(fs)
                result = New Bitmap(img)
            End Using
        End Using
        Return result
    End Function


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''  RESTAURANTE ''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Shared PercentagemErro As Double = 5
    Public Shared doc_EntradaStock As String = "ENT_S"
    Public Shared doc_SaidaStock As String = "SAI_S"

End Class
