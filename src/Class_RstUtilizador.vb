Imports System.Data.SqlClient
Imports DevExpress.XtraTreeList
Imports BETRACEDLL

''' <summary>
''' Holds one row of USR_RST2_T1001Utilizadores in memory and carries out that row's database
''' operations. Properties wrap private fields named after the table's columns, and Preenche fills
''' most of them in one call. Novo inserts a row, Altera rewrites it together with its department
''' links, AlteraPassword updates only the password, and Remove deletes it. PasswordActual, editar,
''' Online and GetLastID read data back; editar writes what it reads straight into the
''' FormRst1Utilizadores controls. Every method except Novo and GetLastID selects its row by
''' IdUtilizador, so that must be set first, and each database method opens its own connection from
''' Class_RstGlobais.conexaolog.
''' </summary>
Public Class Class_RstUtilizador
    ''' <summary>
    ''' Row key used in the WHERE clause of Remove, Altera, AlteraPassword, PasswordActual, editar
    ''' and Online; Novo does not write it.
    ''' </summary>
    Public Property IdUtilizador As Integer
        Set(value As Integer)
            IntT1001IdUtilizador = value
        End Set
        Get
            Return Me.IntT1001IdUtilizador
        End Get
    End Property
    Public Property IdPerfil As Integer
        Set(value As Integer)
            IntT1001IdPerfil = value
        End Set
        Get
            Return Me.IntT1001IdPerfil
        End Get
    End Property
    Public Property IdEticadata As Integer
        Set(value As Integer)
            IntT1001IdEticadata = value
        End Set
        Get
            Return Me.IntT1001IdEticadata
        End Get
    End Property
    Public Property Login As String
        Set(value As String)
            StrT1001Login = value
        End Set
        Get
            Return Me.StrT1001Login
        End Get
    End Property
    Public Property Password As String
        Set(value As String)
            StrT1001Password = value
        End Set
        Get
            Return Me.StrT1001Password
        End Get
    End Property
    Public Property Utilizador As String
        Set(value As String)
            StrT1001Utilizador = value
        End Set
        Get
            Return Me.StrT1001Utilizador
        End Get
    End Property
    Public Property Email As String
        Set(value As String)
            Str1001Email = value
        End Set
        Get
            Return Me.Str1001Email
        End Get
    End Property
    Public Property Telemovel As String
        Set(value As String)
            Str1001Telemovel = value
        End Set
        Get
            Return Me.Str1001Telemovel
        End Get
    End Property
    Public Property Telefone As String
        Set(value As String)
            Str1001Telefone = value
        End Set
        Get
            Return Me.Str1001Telefone
        End Get
    End Property
    Public Property VoipUser As String
        Set(value As String)
            Str1001VoipUser = value
        End Set
        Get
            Return Me.Str1001VoipUser
        End Get
    End Property
    Public Property VoipPassword As String
        Set(value As String)
            Str1001VoipPassword = value
        End Set
        Get
            Return Me.Str1001VoipPassword
        End Get
    End Property
    Public Property Lingua As String
        Set(value As String)
            Str1001Lingua = value
        End Set
        Get
            Return Me.Str1001Lingua
        End Get
    End Property
    Public Property SuperUtilizador As Boolean
        Set(value As Boolean)
            Bln1001SuperUtilizador = value
        End Set
        Get
            Return Me.Bln1001SuperUtilizador
        End Get
    End Property
    Public Property Administrador As Boolean
        Set(value As Boolean)
            Bln1001Administrador = value
        End Set
        Get
            Return Me.Bln1001Administrador
        End Get
    End Property
    Public Property UtilizadorFormulas As Boolean
        Set(value As Boolean)
            Bln1001UtilizadorFormulas = value
        End Set
        Get
            Return Me.Bln1001UtilizadorFormulas
        End Get
    End Property
    Public Property Alertas As Boolean
        Set(value As Boolean)
            Bln1001Alertas = value
        End Set
        Get
            Return Me.Bln1001Alertas
        End Get
    End Property
    ''' <summary>
    ''' Only the keys (department ids) are used, by Altera, to mark links active; the values are
    ''' never read in this class.
    ''' </summary>
    Public Property Departamentos As Dictionary(Of Integer, String)
        Set(value As Dictionary(Of Integer, String))
            LstDepartamentos = value
        End Set
        Get
            Return Me.LstDepartamentos
        End Get
    End Property
    ''' <summary>
    ''' Backing fields for the properties above; the T1001/1001 part matches the column names used
    ''' in the SQL below, except that UtilizadorFormulas is stored in column Bln1001Formulas.
    ''' </summary>
    Private IntT1001IdUtilizador As Integer
    Private IntT1001IdPerfil As Integer
    Private IntT1001IdEticadata As Integer
    Private StrT1001Login As String
    Private StrT1001Password As String
    Private StrT1001Utilizador As String
    Private Str1001Email As String
    Private Str1001Telemovel As String
    Private Str1001Telefone As String
    Private Str1001VoipUser As String
    Private Str1001VoipPassword As String
    Private Str1001Lingua As String
    Private Bln1001SuperUtilizador As Boolean
    Private Bln1001UtilizadorFormulas As Boolean
    Private Bln1001Administrador As Boolean
    Private Bln1001Alertas As Boolean
    Private LstDepartamentos As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Leaves ids at 0, strings and Departamentos at Nothing and all flags False.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies twelve arguments into the fields in one call; it is the bulk alternative to setting
    ''' each property.
    ''' </summary>
    Public Sub Preenche(ByVal IntT1001IdUtilizador As Integer, ByVal IntT1001IdPerfil As Integer, _
                   ByVal IntT1001IdEticadata As Integer, ByVal StrT1001Login As String, _
                   ByVal StrT1001Password As String, ByVal StrT1001Utilizador As String, _
                   ByVal Str1001Email As String, ByVal Str1001Telemovel As String, _
                   ByVal Str1001Telefone As String, ByVal Str1001VoipUser As String, _
                   ByVal Str1001VoipPassword As String, ByVal Str1001Lingua As String)
        Me.IntT1001IdUtilizador = IntT1001IdUtilizador
        Me.IntT1001IdPerfil = IntT1001IdPerfil
        Me.IntT1001IdEticadata = IntT1001IdEticadata
        Me.StrT1001Login = StrT1001Login
        Me.StrT1001Password = StrT1001Password
        Me.StrT1001Utilizador = StrT1001Utilizador
        Me.Str1001Email = Str1001Email
        Me.Str1001Telefone = Str1001Telefone
        Me.Str1001Telemovel = Str1001Telemovel
        Me.Str1001VoipUser = Str1001VoipUser
        Me.Str1001VoipPassword = Str1001VoipPassword
        Me.Str1001Lingua = Str1001Lingua
        ' The four flags and the department dictionary are not parameters, so these assignments
        ' read and write the same field and keep whatever value it already had; set them through
        ' their properties.
        Me.Bln1001SuperUtilizador = Bln1001SuperUtilizador
        Me.Bln1001Administrador = Bln1001Administrador
        Me.Bln1001UtilizadorFormulas = Bln1001UtilizadorFormulas
        Me.Bln1001Alertas = Bln1001Alertas
        Me.LstDepartamentos = LstDepartamentos
    End Sub
    ''' <summary>
    ''' Inserts a new user row from the current field values; IdUtilizador is not in the column
    ''' list, so the row's id is not taken from this object.
    ''' </summary>
    Public Sub Novo()
        Dim cnn As SqlConnection = Nothing
        Try
            Dim MySqlCmd As String
            Dim cmd As SqlCommand

            cnn = New SqlConnection
            cnn.ConnectionString = Class_RstGlobais.conexaolog

            cnn.Open()

            cmd = New SqlCommand
            cmd.Connection = cnn

            MySqlCmd = "insert into USR_RST2_T1001Utilizadores " + _
            "(IntT1001IdPerfil,IntT1001IdEticadata,StrT1001Login,StrT1001Password,StrT1001Utilizador," + _
            "Str1001Email,Str1001Telemovel,Str1001Telefone,Str1001VoipUser,Str1001VoipPassword,Str1001Lingua,Bln1001SuperUtilizador,Bln1001Formulas,Bln1001Administrador,Bln1001Alertas) "
            ' Ids and flags are concatenated as literals. For example, perfil 2, eticadata 15 and
            ' SuperUtilizador True give "VALUES (2 ,15,@Login,...,'True',..." and SQL Server
            ' converts 'True'/'False' into bit values.
            MySqlCmd = MySqlCmd + "VALUES (" + _
            CStr(Me.IntT1001IdPerfil) + " , " + _
            CStr(Me.IntT1001IdEticadata) + "," + _
            "@Login," + _
            "@Password," + _
            "@Utilizador," + _
            "@Email," + _
            "@Telemovel," + _
            "@Telefone," + _
            "@VoipUser," + _
            "@VoipPassword," + _
            "@Lingua," + _
            "'" + CStr(Me.SuperUtilizador) + "'," + _
            "'" + CStr(Me.Bln1001UtilizadorFormulas) + "'," + _
            "'" + CStr(Me.Administrador) + "'," + _
            "'" + CStr(Me.Bln1001Alertas) + "'" + _
            ")"
            cmd.CommandText = MySqlCmd
            ' A string left as Nothing is sent as an empty string, so these columns receive ''
            ' rather than NULL.
            cmd.Parameters.AddWithValue("@Login", If(Me.Login, ""))
            cmd.Parameters.AddWithValue("@Password", If(Me.Password, ""))
            cmd.Parameters.AddWithValue("@Utilizador", If(Me.Utilizador, ""))
            cmd.Parameters.AddWithValue("@Email", If(Me.Email, ""))
            cmd.Parameters.AddWithValue("@Telemovel", If(Me.Telemovel, ""))
            cmd.Parameters.AddWithValue("@Telefone", If(Me.Telefone, ""))
            cmd.Parameters.AddWithValue("@VoipUser", If(Me.VoipUser, ""))
            cmd.Parameters.AddWithValue("@VoipPassword", If(Me.VoipPassword, ""))
            cmd.Parameters.AddWithValue("@Lingua", If(Me.Lingua, ""))
            cmd.ExecuteNonQuery()
            cnn.Close()

        Catch Ex As Exception
            ' Errors are only shown in a message box and not rethrown, so the caller cannot tell
            ' whether the insert happened.
            MsgBox("Erro: " + Ex.Message + vbLf + "Fonte:" + Ex.Source + vbLf + "Detalhe:" + Ex.StackTrace)
        Finally
            ' Close on an already closed SqlConnection does nothing, so closing again here after
            ' the normal path is harmless.
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row whose id equals IdUtilizador; with the default 0 it only removes a row that
    ''' has id 0.
    ''' </summary>
    Public Sub Remove()
        Dim cnn As SqlConnection = Nothing
        Try
            Dim MySqlCmd As String
            Dim cmd As SqlCommand

            cnn = New SqlConnection
            cnn.ConnectionString = Class_RstGlobais.conexaolog

            cnn.Open()

            cmd = New SqlCommand
            cmd.Connection = cnn

            MySqlCmd = "delete USR_RST2_T1001Utilizadores where IntT1001IdUtilizador=" + CStr(Me.IntT1001IdUtilizador)
            cmd.CommandText = MySqlCmd
            cmd.ExecuteNonQuery()
            cnn.Close()
        Catch Ex As Exception
            MsgBox("Erro: " + Ex.Message + vbLf + "Fonte:" + Ex.Source + vbLf + "Detalhe:" + Ex.StackTrace)
        Finally
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites every column of the user row and then re-syncs the department links, all in one
    ''' command batch run by a single ExecuteNonQuery.
    ''' </summary>
    Public Sub Altera()
        Dim cnn As SqlConnection = Nothing
        Try
            Dim MySqlCmd As String
            Dim cmd As SqlCommand

            cnn = New SqlConnection
            cnn.ConnectionString = Class_RstGlobais.conexaolog
            cnn.Open()
            cmd = New SqlCommand
            cmd.Connection = cnn
            MySqlCmd = "update USR_RST2_T1001Utilizadores set  strT1001Utilizador =@Utilizador" + _
            ",StrT1001Login=@Login"
            ' Perfil and eticadata ids are inlined as numbers; the flags are inlined as
            ' 'True'/'False' strings, the same way as in Novo.
            MySqlCmd = MySqlCmd + ", IntT1001IdPerfil=" + _
            CStr(Me.IntT1001IdPerfil) + ",Str1001Lingua= @Lingua,StrT1001Password= "
            MySqlCmd = MySqlCmd + "@Password, IntT1001IdEticadata=" + _
            CStr(Me.IntT1001IdEticadata) + ", Str1001Email=@Email, Str1001Telefone=" + _
            "@Telefone, Str1001Telemovel="
            MySqlCmd = MySqlCmd + "@Telemovel, Str1001voipuser=" + _
            "@VoipUser, Str1001voippassword=@VoipPassword, Bln1001SuperUtilizador='" + CStr(Me.Bln1001SuperUtilizador) + "'"
            MySqlCmd = MySqlCmd + ", Bln1001Administrador='" + CStr(Me.Bln1001Administrador) + "', Bln1001Formulas='" + CStr(Me.Bln1001UtilizadorFormulas) + "', Bln1001Alertas = '" + CStr(Me.Bln1001Alertas) + "'" + " where IntT1001IdUtilizador=" + CStr(Me.IntT1001IdUtilizador)
            ' First marks every department link of this user inactive, so any department missing
            ' from Departamentos ends up inactive after the batch.
            MySqlCmd += vbNewLine + "UPDATE [USR_RST3_UtilizadorDepartamento] SET [bitAtivo] = 0 WHERE [intIdUtilizador] = " & Me.IntT1001IdUtilizador
            ' Departamentos must be set first; if it is Nothing, Count throws, the message box
            ' shows the error and nothing is sent to the database.
            If Me.LstDepartamentos.Count > 0 Then
                For Each item In LstDepartamentos
                    ' Each key reactivates an existing link or inserts a new active one. For user
                    ' 7 with keys 3 and 5, both links end with bitAtivo 1 and any other link of
                    ' user 7 stays at 0.
                    MySqlCmd += vbNewLine & "IF EXISTS (SELECT [bitAtivo] FROM [USR_RST3_UtilizadorDepartamento] WHERE [intIdUtilizador] = " & Me.IntT1001IdUtilizador & " AND [intIdDepartamento] = " & item.Key & ")"
                    MySqlCmd += " UPDATE [USR_RST3_UtilizadorDepartamento] SET [bitAtivo] = 1 WHERE [intIdUtilizador] = " & Me.IntT1001IdUtilizador & " AND [intIdDepartamento] = " & item.Key
                    MySqlCmd += " ELSE INSERT INTO [USR_RST3_UtilizadorDepartamento]([intIdUtilizador],[intIdDepartamento],[bitAtivo]) VALUES(" & Me.IntT1001IdUtilizador & "," & item.Key & ",1)"
                Next
            End If
            ' The parameters are bound once for the whole batch; only the first UPDATE uses them,
            ' and the department statements contain inlined numbers only.
            cmd.CommandText = MySqlCmd
            cmd.Parameters.AddWithValue("@Utilizador", If(Me.StrT1001Utilizador, ""))
            cmd.Parameters.AddWithValue("@Login", If(Me.StrT1001Login, ""))
            cmd.Parameters.AddWithValue("@Lingua", If(Me.Str1001Lingua, ""))
            cmd.Parameters.AddWithValue("@Password", If(Me.StrT1001Password, ""))
            cmd.Parameters.AddWithValue("@Email", If(Me.Str1001Email, ""))
            cmd.Parameters.AddWithValue("@Telefone", If(Me.Str1001Telefone, ""))
            cmd.Parameters.AddWithValue("@Telemovel", If(Me.Str1001Telemovel, ""))
            cmd.Parameters.AddWithValue("@VoipUser", If(Me.Str1001VoipUser, ""))
            cmd.Parameters.AddWithValue("@VoipPassword", If(Me.Str1001VoipPassword, ""))
            cmd.ExecuteNonQuery()
            cnn.Close()
        Catch Ex As Exception
            MsgBox("Erro: " + Ex.Message + vbLf + "Fonte:" + Ex.Source + vbLf + "Detalhe:" + Ex.StackTrace)
        Finally
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the password column of the IdUtilizador row and leaves every other column
    ''' untouched.
    ''' </summary>
    Public Sub AlteraPassword()
        Dim cnn As SqlConnection = Nothing
        Try
            Dim MySqlCmd As String
            Dim cmd As SqlCommand

            cnn = New SqlConnection
            cnn.ConnectionString = Class_RstGlobais.conexaolog

            cnn.Open()

            cmd = New SqlCommand
            cmd.Connection = cnn

            MySqlCmd = "update USR_RST2_T1001Utilizadores set StrT1001Password= @Password where IntT1001IdUtilizador=" + CStr(Me.IntT1001IdUtilizador)
            cmd.CommandText = MySqlCmd
            cmd.Parameters.AddWithValue("@Password", If(Me.StrT1001Password, ""))
            cmd.ExecuteNonQuery()
            cnn.Close()

        Catch Ex As Exception
            MsgBox("Erro: " + Ex.Message + vbLf + "Fonte:" + Ex.Source + vbLf + "Detalhe:" + Ex.StackTrace)
        Finally
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored password of the IdUtilizador row; if the row is missing or the reads fail,
    ''' a message box is shown and "" is returned.
    ''' </summary>
    Public Function PasswordActual() As String
        Dim conn, sql As String
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim dr As SqlDataReader

        conn = Class_RstGlobais.conexaolog
        sql = "select StrT1001Password from USR_RST2_T1001Utilizadores" + " WHERE IntT1001IdUtilizador=" + CStr(Me.IntT1001IdUtilizador)
        cn = New SqlConnection(conn)
        cm = New SqlCommand(sql, cn)

        ' Open and ExecuteReader sit outside the Try, so connection or query errors reach the
        ' caller instead of the message box.
        cn.Open()
        dr = cm.ExecuteReader
        ' The result of Read is not checked; when no row matches, the field access below throws
        ' InvalidOperationException and the Catch handles it.
        dr.Read()
        Dim strpassword As String = ""
        Try

            ' A NULL password cannot convert to String, so it also ends in the Catch and returns
            ' "".
            strpassword = dr("StrT1001Password")

        Catch Ex As Exception
            MsgBox("Erro: " + Ex.Message + vbLf + "Fonte:" + Ex.Source + vbLf + "Detalhe:" + Ex.StackTrace)
        End Try
        dr.Close()
        cn.Close()
        Return strpassword
    End Function
    ''' <summary>
    ''' Loads the IdUtilizador row into the FormRst1Utilizadores controls; columns that are NULL
    ''' give empty text or unchecked boxes.
    ''' </summary>
    Public Sub editar()
        Dim conn, sql As String
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim dr As SqlDataReader

        conn = Class_RstGlobais.conexaolog
        sql = "select * from USR_RST2_T1001Utilizadores" + " WHERE IntT1001IdUtilizador=" + CStr(Me.IntT1001IdUtilizador)
        cn = New SqlConnection(conn)
        cm = New SqlCommand(sql, cn)

        cn.Open()
        dr = cm.ExecuteReader
        dr.Read()
        Try
            ' Set before any reader access, so the id box is filled even when no row exists and
            ' the other controls keep their earlier contents.
            FormRst1Utilizadores.TextBoxRstIDUtilizador.Text = IntT1001IdUtilizador

            If Not IsDBNull(dr("strT1001Utilizador")) Then
                FormRst1Utilizadores.TextBoxRstNomeUtilizador.Text = dr("strT1001Utilizador")
            Else
                FormRst1Utilizadores.TextBoxRstNomeUtilizador.Text = ""
            End If

            If Not IsDBNull(dr("StrT1001Login")) Then
                FormRst1Utilizadores.TextBoxRstLogin.Text = dr("StrT1001Login")
            Else
                FormRst1Utilizadores.TextBoxRstLogin.Text = ""
            End If

            ' Perfil, eticadata and language have no Else branch, so a NULL leaves the previous
            ' text in those controls.
            If Not IsDBNull(dr("IntT1001IdPerfil")) Then
                FormRst1Utilizadores.ComboBoxRstIDPerfil.Text = dr("IntT1001IdPerfil")
            End If
            If Not IsDBNull(dr("IntT1001IdEticadata")) Then
                FormRst1Utilizadores.TextBoxRstIDEticadata.Text = dr("IntT1001IdEticadata")
            End If

            If Not IsDBNull(dr("Str1001Lingua")) Then
                FormRst1Utilizadores.ComboBoxRstLingua.Text = dr("Str1001Lingua")
            End If

            If Not IsDBNull(dr("StrT1001Password")) Then
                FormRst1Utilizadores.TextBoxRstPassword.Text = dr("StrT1001Password")
            Else
                FormRst1Utilizadores.TextBoxRstPassword.Text = ""
            End If
            If Not IsDBNull(dr("Str1001Email")) Then
                FormRst1Utilizadores.TextBoxRstEmail.Text = dr("Str1001Email")
            Else
                FormRst1Utilizadores.TextBoxRstEmail.Text = ""
            End If
            If Not IsDBNull(dr("Str1001Telefone")) Then
                FormRst1Utilizadores.TextBoxRstTelefone.Text = dr("Str1001Telefone")
            Else
                FormRst1Utilizadores.TextBoxRstTelefone.Text = ""
            End If
            If Not IsDBNull(dr("Str1001Telemovel")) Then
                FormRst1Utilizadores.TextBoxRstTelemovel.Text = dr("Str1001Telemovel")
            Else
                FormRst1Utilizadores.TextBoxRstTelemovel.Text = ""
            End If
            If Not IsDBNull(dr("Str1001voipuser")) Then
                FormRst1Utilizadores.TextBoxRstVoipUser.Text = dr("Str1001voipuser")
            Else
                FormRst1Utilizadores.TextBoxRstVoipUser.Text = ""
            End If
            If Not IsDBNull(dr("Str1001voippassword")) Then
                FormRst1Utilizadores.TextBoxRstVoipPassword.Text = dr("Str1001voippassword")
            Else
                FormRst1Utilizadores.TextBoxRstVoipPassword.Text = ""
            End If
            If Not IsDBNull(dr("Bln1001SuperUtilizador")) Then
                FormRst1Utilizadores.CheckBoxBln1001SuperUtilizador.Checked = dr("Bln1001SuperUtilizador")
            Else
                FormRst1Utilizadores.CheckBoxBln1001SuperUtilizador.Checked = False
            End If
            If Not IsDBNull(dr("Bln1001Administrador")) Then
                ' CheckBox2 shows the administrator flag and CheckBox1 below shows the formulas
                ' flag; Altera and Novo take these flags from the fields, not from the controls.
                FormRst1Utilizadores.CheckBox2.Checked = dr("Bln1001Administrador")
            Else
                FormRst1Utilizadores.CheckBox2.Checked = False
            End If
            If Not IsDBNull(dr("Bln1001Formulas")) Then
                FormRst1Utilizadores.CheckBox1.Checked = dr("Bln1001Formulas")
            Else
                FormRst1Utilizadores.CheckBox1.Checked = False
            End If
            If Not IsDBNull(dr("Bln1001Alertas")) Then
                FormRst1Utilizadores.CheckBoxAlertas.Checked = dr("Bln1001Alertas")
            Else
                FormRst1Utilizadores.CheckBoxAlertas.Checked = False
            End If
            ' GroupBox1 is shown only while the alerts box is checked, so it follows the loaded
            ' value of Bln1001Alertas.
            If Not FormRst1Utilizadores.CheckBoxAlertas.Checked Then
                FormRst1Utilizadores.GroupBox1.Visible = False
            Else
                FormRst1Utilizadores.GroupBox1.Visible = True
            End If
        Catch ex2 As System.InvalidOperationException
            ' A missing row also raises InvalidOperationException; HasRows is False then, so an
            ' unknown id is ignored without a message.
            If dr.HasRows Then
                MsgBox("Erro: " + ex2.Message + vbLf + "Fonte:" + ex2.Source + vbLf + "Detalhe:" + ex2.StackTrace)
            End If

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        End Try
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Retorna False se offline ou True se online
    ''' </summary>
    Public Function Online() As Boolean
        Dim conn, sql As String
        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim dr As SqlDataReader
        Dim bln As Boolean

        conn = Class_RstGlobais.conexaolog
        ' Only the newest log row of the user counts, ordered by IntT1000Id; for example, if the
        ' highest-id row for that user has BitT1000In = 1, the result is True even when earlier
        ' rows are 0.
        sql = "select top 1 BitT1000In,IntT1000IdUtilizador from USR_RST2_T000_Logs where IntT1000IdUtilizador=" + CStr(Me.IdUtilizador) + " order by IntT1000Id desc"
        cn = New SqlConnection(conn)
        cm = New SqlCommand(sql, cn)
        bln = False
        cn.Open()
        dr = cm.ExecuteReader
        dr.Read()

        ' AndAlso skips the field read when the user has no log rows, so a user who never logged
        ' in gives False instead of an exception.
        If dr.HasRows AndAlso CBool(dr("bitt1000in")) Then
            bln = True
        Else
            bln = False
        End If
        dr.Close()
        cn.Close()
        Return bln
    End Function

    ''' <summary>
    ''' Retorna o maior ID de utilizador existente.
    ''' </summary>
    ''' <remarks>Funciona apenas para tabelas de ID numeric!</remarks>
    Public Function GetLastID() As Integer
        Dim Cnn As New SqlConnection(Class_RstGlobais.conexaolog)
        Dim Cmd As New SqlCommand
        Dim Result As Integer = 0
        Dim dr As SqlDataReader
        Try
            Cnn.Open()
            Cmd.Connection = Cnn
            ' Sorting by id descending and taking one row returns the highest existing id; ids 1,
            ' 4 and 9 give 9.
            Cmd.CommandText = "SELECT TOP 1 [IntT1001IdUtilizador] FROM [USR_Rst2_T1001Utilizadores] ORDER BY [IntT1001IdUtilizador] DESC"
            dr = Cmd.ExecuteReader
            dr.Read()
            ' With an empty table Read finds nothing and the field access throws; the inner Catch
            ' keeps Result at 0.
            Try
                Result = dr("IntT1001IdUtilizador")
            Catch ex As Exception
                '> Ignora
            End Try
            dr.Close()
        Catch ex As Exception
            '> Ignora
        Finally
            ' Close runs even when Open failed, and the reader, command and connection references
            ' are cleared afterwards; any failure in this method therefore returns 0.
            Cnn.Close()
            dr = Nothing
            Cmd = Nothing
            Cnn = Nothing
        End Try

        Return Result
    End Function
End Class
