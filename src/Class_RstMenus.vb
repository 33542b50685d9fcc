' Mirrors the main form's menu tree into the USR_Rst2_T1004Menus table and records which menus a
' profile may use in USR_Rst2_T1005MenusAcessos. AtualizaMenus first calls LimpaMenus to empty the
' menu table. It then walks MenuStrip1 depth-first and inserts one row per item, with a running
' id, its level and its parent's text. The three Navega methods walk the same tree only to show
' item names in a message box. InserirAcessos and RemoveAcesso work from the instance fields, and
' every database call opens and closes its own connection using conexaolog from the imported
' Class_RstGlobais.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Public Class Class_RstMenus

    'Menus
    Private IntT1002IdPerfil As Integer
    Private IntT1004IdMenu As Integer
    Private StrT1002NomeMenu As String
    Private BitT1002Activo As Boolean

    Public Property IdPerfil() As Integer
        Get
            Return Me.IntT1002IdPerfil
        End Get
        Set(ByVal value As Integer)
            Me.IntT1002IdPerfil = value
        End Set
    End Property

    Public Property Nomemenu() As String
        Get
            Return Me.StrT1002NomeMenu
        End Get
        Set(ByVal value As String)
            Me.StrT1002NomeMenu = value
        End Set
    End Property
    Public Property Activo() As Boolean
        Get
            Return Me.BitT1002Activo
        End Get
        Set(ByVal value As Boolean)
            Me.BitT1002Activo = value
        End Set
    End Property

    ''' <summary>
    ''' This is an ordinary method, not the New constructor. An instance keeps 0, Nothing and False
    ''' until this method or the property setters are called.
    ''' </summary>
    Sub Class_Rstmenus(ByVal IntT1002IdPerfil As Integer, ByVal StrT1002NomeMenu As String, ByVal BitT1002Activo As Boolean, ByVal IntT1004IdMenu As Integer)
        Me.IntT1002IdPerfil = IntT1002IdPerfil
        Me.StrT1002NomeMenu = StrT1002NomeMenu
        Me.BitT1002Activo = BitT1002Activo
    End Sub
    ''' <summary>
    ''' Builds a newline-separated list of the Name of every item one level below each top-level
    ''' menu and shows it in one message box; the top-level names themselves are not listed. Any
    ''' exception ends the walk quietly, and the names gathered up to that point are still shown.
    ''' </summary>
    Public Sub Navega()
        Dim MenuPrincipal As System.Windows.Forms.ToolStripMenuItem
        MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(0)
        Dim intA As Integer
        Dim Texto As String = ""
        Try
            For intA = 0 To FormRst0Principal.MenuStrip1.Items.Count - 1
                MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(intA)
                If MenuPrincipal IsNot Nothing Then
                    Dim intS As Integer
                    For intS = 0 To MenuPrincipal.DropDownItems.Count - 1
                        ' Each name is preceded by a newline, so the text always begins with an
                        ' empty line.
                        Texto = Texto & vbNewLine & MenuPrincipal.DropDownItems.Item(intS).Name
                    Next intS
                End If
            Next intA
        Catch ex As Exception

        End Try
        MsgBox(Texto)
    End Sub
    ''' <summary>
    ''' Gives the same listing as Navega plus the items one level further down, each marked with a
    ''' leading asterisk under its parent. For example, a menu holding mnuA, which holds mnuB, gives
    ''' the lines mnuA then *mnuB. Errors are shown with message, source and stack trace before the
    ''' partial list appears.
    ''' </summary>
    Public Sub Navega2()
        Dim MenuPrincipal As System.Windows.Forms.ToolStripMenuItem
        MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(0)
        Dim MenuPrincipal1 As System.Windows.Forms.ToolStripMenuItem
        Dim intA As Integer
        Dim Texto As String = ""
        Try
            For intA = 0 To FormRst0Principal.MenuStrip1.Items.Count - 1
                MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(intA)
                If MenuPrincipal IsNot Nothing Then
                    Dim intS As Integer
                    For intS = 0 To MenuPrincipal.DropDownItems.Count - 1
                        Texto = Texto & vbNewLine & MenuPrincipal.DropDownItems.Item(intS).Name
                        MenuPrincipal1 = MenuPrincipal.DropDownItems.Item(intS)
                        If MenuPrincipal1 IsNot Nothing Then
                            Dim intS1 As Integer
                            For intS1 = 0 To MenuPrincipal1.DropDownItems.Count - 1
                                Texto = Texto & vbNewLine & "*" & MenuPrincipal1.DropDownItems.Item(intS1).Name
                            Next intS1

                        End If

                    Next intS

                End If
            Next intA
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        End Try
        MsgBox(Texto)
    End Sub
    ''' <summary>
    ''' Extends the listing to four levels below the top. The deeper levels use the prefixes "* ", "
    ''' * " and "      * ", so the nesting shows in the message box.
    ''' </summary>
    Public Sub Navega3()
        Dim MenuPrincipal As System.Windows.Forms.ToolStripMenuItem
        MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(0)
        Dim MenuPrincipal1 As System.Windows.Forms.ToolStripMenuItem
        Dim MenuPrincipal2 As System.Windows.Forms.ToolStripMenuItem
        Dim MenuPrincipal3 As System.Windows.Forms.ToolStripMenuItem
        Dim intA As Integer
        Dim Texto As String = ""
        Try
            For intA = 0 To FormRst0Principal.MenuStrip1.Items.Count - 1
                MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(intA)
                If MenuPrincipal IsNot Nothing Then
                    Dim intS As Integer = 0
                    For intS = 0 To MenuPrincipal.DropDownItems.Count - 1
                        Texto = Texto & vbNewLine & MenuPrincipal.DropDownItems.Item(intS).Name
                        MenuPrincipal1 = MenuPrincipal.DropDownItems.Item(intS)
                        If MenuPrincipal1 IsNot Nothing Then
                            Dim intS1 As Integer = 0
                            For intS1 = 0 To MenuPrincipal1.DropDownItems.Count - 1
                                Texto = Texto & vbNewLine & "* " & MenuPrincipal1.DropDownItems.Item(intS1).Name
                                MenuPrincipal2 = MenuPrincipal1.DropDownItems.Item(intS1)
                                If MenuPrincipal2 IsNot Nothing Then
                                    Dim intS2 As Integer = 0
                                    For intS2 = 0 To MenuPrincipal2.DropDownItems.Count - 1
                                        Texto = Texto & vbNewLine & "  * " & MenuPrincipal2.DropDownItems.Item(intS2).Name
                                        MenuPrincipal3 = MenuPrincipal2.DropDownItems.Item(intS2)
                                        If MenuPrincipal2 IsNot Nothing Then
                                            Dim intS22 As Integer = 0
                                            For intS22 = 0 To MenuPrincipal3.DropDownItems.Count - 1
                                                Texto = Texto & vbNewLine & "      * " & MenuPrincipal3.DropDownItems.Item(intS22).Name

                                            Next intS22
                                        End If
                                    Next intS2
                                End If
                            Next intS1
                        End If
                    Next intS
                End If
            Next intA
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        End Try
        MsgBox(Texto)
    End Sub

    ''' <summary>
    ''' Rebuilds the menu table from scratch. The table is emptied first, then rows for levels 0 to
    ''' 4 are inserted in depth-first order, and anything deeper is not stored. The running id
    ''' starts at 1 and rises by one for each visited item, so a parent always gets a smaller id
    ''' than its children. For example, a top menu with two children, the first of which has one
    ''' child, gives ids 1 (level 0), 2 (level 1), 3 (level 2) and 4 (level 1).
    ''' </summary>
    Public Sub AtualizaMenus()
        LimpaMenus()
        Dim str1 As String
        str1 = ""

        Dim MenuPrincipal As System.Windows.Forms.ToolStripMenuItem
        MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(0)
        Dim MenuPrincipal1 As System.Windows.Forms.ToolStripMenuItem
        Dim MenuPrincipal2 As System.Windows.Forms.ToolStripMenuItem
        Dim MenuPrincipal3 As System.Windows.Forms.ToolStripMenuItem

        Dim intA As Integer
        Dim intNumReg As Integer = 1
        ' Declared outside the Try so that the Finally block can reach it; it stays Nothing only
        ' if the failure came before the first connection was created.
        Dim cx As SqlConnection = Nothing


        Try
            For intA = 0 To FormRst0Principal.MenuStrip1.Items.Count - 1
                MenuPrincipal = FormRst0Principal.MenuStrip1.Items.Item(intA)
                ' Level 0 rows carry no parent name. The id and level are concatenated into the
                ' SQL as digits, while the name and text go in as parameters.
                str1 = "INSERT [USR_Rst2_T1004Menus]([IntT1004Id],[StrT1004Nome],[IntT1004Nivel],[StrT1004Texto]) VALUES (" & intNumReg & ", @Nome, " & 0 & ", @Texto )"

                ' A new connection and command are made for each top-level item, and the nested
                ' levels below reuse both, reopening the same connection for each insert.
                cx = New SqlConnection
                Dim comando As New SqlCommand
                cx.ConnectionString = conexaolog
                cx.Open()
                comando.Connection = cx
                comando.CommandText = str1
                ' If(..., "") sends an empty string whenever Name or Text is Nothing.
                comando.Parameters.AddWithValue("@Nome", If(FormRst0Principal.MenuStrip1.Items(intA).Name, ""))
                comando.Parameters.AddWithValue("@Texto", If(FormRst0Principal.MenuStrip1.Items(intA).Text, ""))

                ' Top-level items with an empty Name are not stored, but the id still advances
                ' below, so the stored ids then skip a number.
                If FormRst0Principal.MenuStrip1.Items(intA).Name <> "" Then
                    comando.ExecuteNonQuery()
                End If

                cx.Close()

                intNumReg = intNumReg + 1


                If MenuPrincipal IsNot Nothing Then
                    Dim intS As Integer = 0
                    For intS = 0 To MenuPrincipal.DropDownItems.Count - 1
                        ' Child rows store the parent's Text, not its Name, in StrT1004NomePai.
                        ' Their own text gets indentation and "> ", so reading StrT1004Texto
                        ' ordered by id looks like an outline.
                        str1 = "INSERT [USR_Rst2_T1004Menus]([IntT1004Id],[StrT1004Nome],[StrT1004NomePai],[IntT1004Nivel],[StrT1004Texto]) VALUES (" & intNumReg & ", @Nome, @NomePai, " & 1 & ", @Texto)"
                        cx.ConnectionString = conexaolog
                        cx.Open()
                        comando.Connection = cx
                        comando.CommandText = str1
                        ' The command is reused, so the previous parameters must be cleared or
                        ' adding @Nome a second time would clash.
                        comando.Parameters.Clear()
                        comando.Parameters.AddWithValue("@Nome", If(MenuPrincipal.DropDownItems(intS).Name, ""))
                        comando.Parameters.AddWithValue("@NomePai", If(FormRst0Principal.MenuStrip1.Items(intA).Text, ""))
                        comando.Parameters.AddWithValue("@Texto", "    > " & MenuPrincipal.DropDownItems.Item(intS).Text)
                        ' Unlike level 0, child rows are inserted even when their Name is empty.
                        comando.ExecuteNonQuery()
                        cx.Close()

                        intNumReg = intNumReg + 1

                        ' A separator here is not a ToolStripMenuItem, so it gives Nothing and
                        ' has no children to walk.
                        MenuPrincipal1 = TryCast(MenuPrincipal.DropDownItems.Item(intS), System.Windows.Forms.ToolStripMenuItem)
                        If MenuPrincipal1 IsNot Nothing Then
                            Dim intS1 As Integer = 0
                            For intS1 = 0 To MenuPrincipal1.DropDownItems.Count - 1
                                ' Level 2 rows follow the same pattern, with the level-1 item's
                                ' Text as parent and deeper indentation.
                                str1 = "INSERT [USR_Rst2_T1004Menus]([IntT1004Id],[StrT1004Nome],[StrT1004NomePai],[IntT1004Nivel],[StrT1004Texto]) VALUES (" & intNumReg & ", @Nome, @NomePai, " & 2 & ",@Texto)"
                                cx.ConnectionString = conexaolog
                                cx.Open()
                                comando.Connection = cx
                                comando.CommandText = str1
                                comando.Parameters.Clear()
                                comando.Parameters.AddWithValue("@Nome", If(MenuPrincipal1.DropDownItems(intS1).Name, ""))
                                comando.Parameters.AddWithValue("@NomePai", If(MenuPrincipal.DropDownItems(intS).Text, ""))
                                comando.Parameters.AddWithValue("@Texto", "         > " & MenuPrincipal1.DropDownItems.Item(intS1).Text)
                                comando.ExecuteNonQuery()
                                cx.Close()

                                intNumReg = intNumReg + 1

                                MenuPrincipal2 = TryCast(MenuPrincipal1.DropDownItems.Item(intS1), System.Windows.Forms.ToolStripMenuItem)
                                If MenuPrincipal2 IsNot Nothing Then
                                    Dim intS2 As Integer = 0
                                    For intS2 = 0 To MenuPrincipal2.DropDownItems.Count - 1
                                        str1 = "INSERT [USR_Rst2_T1004Menus]([IntT1004Id],[StrT1004Nome],[StrT1004NomePai],[IntT1004Nivel],[StrT1004Texto]) VALUES (" & intNumReg & ", @Nome, @NomePai, " & 3 & ",@Texto)"
                                        cx.ConnectionString = conexaolog
                                        cx.Open()
                                        comando.Connection = cx
                                        comando.CommandText = str1
                                        comando.Parameters.Clear()
                                        comando.Parameters.AddWithValue("@Nome", If(MenuPrincipal2.DropDownItems(intS2).Name, ""))
                                        comando.Parameters.AddWithValue("@NomePai", If(MenuPrincipal1.DropDownItems.Item(intS1).Text, ""))
                                        comando.Parameters.AddWithValue("@Texto", "            > " & MenuPrincipal2.DropDownItems.Item(intS2).Text)
                                        comando.ExecuteNonQuery()
                                        cx.Close()

                                        intNumReg = intNumReg + 1

                                        MenuPrincipal3 = TryCast(MenuPrincipal2.DropDownItems.Item(intS2), System.Windows.Forms.ToolStripMenuItem)
                                        If MenuPrincipal3 IsNot Nothing Then
                                            Dim intS22 As Integer = 0
                                            For intS22 = 0 To MenuPrincipal3.DropDownItems.Count - 1
                                                ' Level 4 is the deepest level stored; the children
                                                ' of these items are never visited.
                                                str1 = "INSERT [USR_Rst2_T1004Menus]([IntT1004Id],[StrT1004Nome],[StrT1004NomePai],[IntT1004Nivel],[StrT1004Texto]) VALUES (" & intNumReg & ", @Nome, @NomePai, " & 4 & ",@Texto)"
                                                cx.ConnectionString = conexaolog
                                                cx.Open()
                                                comando.Connection = cx
                                                comando.CommandText = str1
                                                comando.Parameters.Clear()
                                                comando.Parameters.AddWithValue("@Nome", If(MenuPrincipal3.DropDownItems(intS22).Name, ""))
                                                comando.Parameters.AddWithValue("@NomePai", If(MenuPrincipal2.DropDownItems.Item(intS2).Text, ""))
                                                comando.Parameters.AddWithValue("@Texto", "                > " & MenuPrincipal3.DropDownItems.Item(intS22).Text)
                                                comando.ExecuteNonQuery()
                                                cx.Close()

                                                intNumReg = intNumReg + 1
                                            Next intS22
                                        End If
                                    Next intS2
                                End If
                            Next intS1
                        End If
                    Next intS
                End If
            Next intA
        Catch ex As Exception
            ' Any failure shows the message and stops the whole walk. Rows already inserted stay
            ' in the table, since the inserts run one by one without a transaction.
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        Finally
            If cx IsNot Nothing Then cx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row of USR_Rst2_T1004Menus. Errors are shown and swallowed, so AtualizaMenus
    ''' goes on inserting even if this delete failed, and its ids starting at 1 then meet whatever
    ''' rows remain.
    ''' </summary>
    Public Sub LimpaMenus()
        Try
            Dim str1 As String
            Dim cx As New SqlConnection
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx
            str1 = "delete [USR_Rst2_T1004Menus]"
            comando.CommandText = str1
            comando.ExecuteNonQuery()
            cx.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one access row from the instance fields. The Boolean is concatenated as the text
    ''' True or False inside quotes, which SQL Server converts to 1 or 0 for a bit column; the
    ''' profile id goes in as plain digits.
    ''' </summary>
    Public Sub InserirAcessos()
        Dim cx As New SqlConnection
        Try
            Dim str1 As String
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx

            Dim BitAtivo As Boolean
            BitAtivo = Me.BitT1002Activo


            str1 = "INSERT [USR_Rst2_T1005MenusAcessos]([IntT1005IdPerfil],[IntT1005NomeMenu],[BitT1005Ativo]) VALUES (" & Me.IntT1002IdPerfil & ", @NomeMenu, '" & Me.BitT1002Activo & "')"

            comando.CommandText = str1
            comando.Parameters.AddWithValue("@NomeMenu", If(Me.StrT1002NomeMenu, ""))
            comando.ExecuteNonQuery()
            cx.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        Finally
            ' Dispose runs on both paths, so the connection is released even when the insert threw
            ' before Close.
            cx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes all access rows of the given profile, whatever their menu. The Integer argument is
    ''' concatenated into the statement as digits.
    ''' </summary>
    Public Sub RemoveAcesso(ByVal Idperfil As Integer)
        Try
            Dim str1 As String
            Dim cx As New SqlConnection
            Dim comando As New SqlCommand
            cx.ConnectionString = conexaolog
            cx.Open()
            comando.Connection = cx

            str1 = "DELETE [USR_Rst2_T1005MenusAcessos] where [IntT1005IdPerfil]=" & Idperfil

            comando.CommandText = str1
            comando.ExecuteNonQuery()
            cx.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                "Fonte:" & ex.Source & vbLf _
                  & "Detalhe:" & ex.StackTrace)
        End Try
    End Sub
End Class
