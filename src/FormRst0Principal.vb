Imports System.Data.SqlClient

Partial Public Class FormRst0Principal

    Friend WithEvents Balanca_Label As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TimerBalanca As System.Windows.Forms.Timer
    Friend WithEvents Botao_Balanca_On As System.Windows.Forms.ToolStripButton
    Friend WithEvents Botao_Tinta_Producao As System.Windows.Forms.ToolStripButton
    Friend WithEvents Mov_Transf_Prod As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelRstPrincipalExercicio As System.Windows.Forms.Label
    Friend WithEvents Cons_Mapas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControloDeTintasEmProduçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControloQtdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EcrasPlaneamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviaSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDesenhosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalizaçãoQuadrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MotivosNãoConformidadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PausasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProduçãoAmostrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AmostrasSublimaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QualidadeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferênciaParaProduçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlteraçãoDeValidadesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer

    ' Last reading of the scale (frames such as "ST,GS,+0012.345kg": ST stable / US unstable, GS gross / NT net).
    Public PesoBalanca As Double
    ''' <summary>
    ''' True when the frame's first field is exactly "ST".
    ''' </summary>
    Public PesoEstavel As Boolean
    ''' <summary>
    ''' True when the second field is exactly "NT"; "GS" and anything else give False.
    ''' </summary>
    Public PesoNet As Boolean
    ''' <summary>
    ''' The trimmed text of the last frame that parsed. A frame that fails to parse leaves it
    ''' unchanged.
    ''' </summary>
    Public LastRecept As String = String.Empty
    ''' <summary>
    ''' Nothing while the scale is off. Botao_Balanca_Off_Click sets it and DesligaBalanca clears
    ''' it.
    ''' </summary>
    Private WithEvents PortaBalanca As IO.Ports.SerialPort

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts with the session labels and menu rights, the touch-keyboard buttons matching
    ''' Class_RstGlobais.Teclado, and the scale off.
    ''' </summary>
    Private Sub FormRst0Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PreencheSessao()
        ' Exactly one of the two touch buttons is visible, chosen by Teclado.
        Botao_Toutch_On.Visible = Class_RstGlobais.Teclado
        Botao_Touch_Off.Visible = Not Class_RstGlobais.Teclado
        Botao_Balanca_On.Visible = False
        Botao_Balanca_Off.Visible = True
        Balanca_Label.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the status labels for the user who logged in and applies the menu rights of his profile.
    ''' </summary>
    Private Sub PreencheSessao()
        LabelRstUtilizador.Text = Class_RstGlobais.GlobalUtilizadorNome
        LabelRstPrincipalServer.Text = Class_RstGlobais.Server
        LabelRstPrincipalbd.Text = Class_RstGlobais.BdRst
        LabelRstPrincipalEmpresa.Text = Class_RstGlobais.BDados
        LabelRstPrincipalExercicio.Text = "Ex " & Class_RstGlobais.Exercicio
        ' Only one of the two link pictures shows, chosen by ERPLigado.
        PictureBoxSAPLinkON.Visible = Class_RstGlobais.ERPLigado
        PictureBoxSAPLinkOFF.Visible = Not Class_RstGlobais.ERPLigado
        ' PreencheSessao runs again after every login, so a new user's rights replace the previous
        ' ones.
        AplicaAcessos(MenuStrip1.Items)
    End Sub

    ''' <summary>
    ''' Menu items that USR_Rst2_T1005MenusAcessos marks inactive for the user's profile are hidden;
    ''' administrators see everything.
    ''' </summary>
    Private Sub AplicaAcessos(itens As ToolStripItemCollection)
        ' The dictionary is case-insensitive, so a menu name stored in another case still matches
        ' the item's Name.
        Dim acessos As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
        ' For administrators no rights are read. The dictionary stays empty and every item ends up
        ' visible.
        If Not Class_RstGlobais.GlobalAdministrador Then
            Using cn As New SqlConnection(Class_RstGlobais.conexaolog)
                cn.Open()
                ' One row per menu name for the profile. A name read twice keeps its last value.
                Dim cmd As New SqlCommand("SELECT [IntT1005NomeMenu],[BitT1005Ativo] FROM [USR_Rst2_T1005MenusAcessos] WHERE [IntT1005IdPerfil]=@perfil", cn)
                cmd.Parameters.AddWithValue("@perfil", Class_RstGlobais.GlobalIdPerfil)
                Using dr = cmd.ExecuteReader
                    While dr.Read
                        acessos(CStr(dr(0))) = CBool(dr(1))
                    End While
                End Using
            End Using
        End If
        AplicaAcessos(itens, acessos)
    End Sub

    ''' <summary>
    ''' Walks the whole menu tree. An item whose Name is in acessos takes its flag, and any other
    ''' item is made visible. Its drop-down items are then handled the same way, even under a hidden
    ''' parent.
    ''' </summary>
    Private Sub AplicaAcessos(itens As ToolStripItemCollection, acessos As Dictionary(Of String, Boolean))
        For Each item As ToolStripItem In itens
            Dim ativo As Boolean = True
            ' TryGetValue sets ativo to False when the name is missing, which is why that case
            ' sets Visible to True explicitly.
            If acessos.TryGetValue(item.Name, ativo) Then item.Visible = ativo Else item.Visible = True
            If TypeOf item Is ToolStripMenuItem Then AplicaAcessos(CType(item, ToolStripMenuItem).DropDownItems, acessos)
        Next
    End Sub

    ''' <summary>
    ''' Opens a screen as a child of the main window, with the menu text as its Tag (the screens pass it on as the module of their alerts).
    ''' </summary>
    Private Sub AbreEcra(ecra As Form, sender As Object)
        ecra.MdiParent = Me
        ' A sender that is not a ToolStripItem gives an empty Tag.
        ecra.Tag = If(TypeOf sender Is ToolStripItem, CType(sender, ToolStripItem).Text, "")
        ecra.Show()
    End Sub

    ''' <summary>
    ''' Renames the caption of the child screen whose hash code is given.
    ''' </summary>
    Public Sub RenomearSeparador(hash As Integer, texto As String)
        ' Every child whose hash code matches is renamed; no match changes nothing.
        For Each f As Form In Me.MdiChildren
            If f.GetHashCode = hash Then f.Text = texto
        Next
    End Sub

    Private Sub TimerRstDataHora_Tick(sender As Object, e As EventArgs) Handles TimerRstDataHora.Tick
        ' Each tick writes the current time as day-month-year and 24-hour time.
        LabelRstData.Text = Now.ToString("dd-MM-yyyy HH:mm:ss")
    End Sub

#Region "Sessão"
    Private Sub Sair_Click(sender As Object, e As EventArgs) Handles Adm_Exit.Click, Botao_Exit.Click
        ' The logout is recorded and the scale port closed before the application exits.
        FormRst1Login.RegistaLog(False)
        DesligaBalanca()
        Application.Exit()
    End Sub

    Private Sub LogOff_Click(sender As Object, e As EventArgs) Handles Adm_LogOff.Click, Botao_Logoff.Click
        ' All child screens are closed before the log entry and the new login, so none of them
        ' carries over into the next session.
        For Each f As Form In Me.MdiChildren
            f.Close()
        Next
        FormRst1Login.RegistaLog(False)
        Me.Hide()
        ' Only an OK login brings the main window back. Any other result closes the scale port and
        ' exits.
        If New FormRst1Login().ShowDialog() <> DialogResult.OK Then
            DesligaBalanca()
            Application.Exit()
            Return
        End If
        ' Refreshes the labels and menu rights for whoever has just logged in.
        PreencheSessao()
        Me.Show()
    End Sub

    Private Sub Adm_AlterarPassword_Click(sender As Object, e As EventArgs) Handles Adm_AlterarPassword.Click
        Dim user As New Class_RstUtilizador
        user.IdUtilizador = Class_RstGlobais.GlobalIDUtilizador
        ' The typed text must equal PasswordActual() exactly; any other text stops here.
        If InputBox("Palavra passe actual", Adm_AlterarPassword.Text) <> user.PasswordActual() Then
            MsgBox("Palavra passe errada.", MsgBoxStyle.Exclamation)
            Return
        End If
        Dim nova As String = InputBox("Nova palavra passe", Adm_AlterarPassword.Text)
        ' An empty answer, which is also what Cancel returns, leaves the password unchanged.
        If nova = "" Then Return
        user.Password = nova
        user.AlteraPassword()
    End Sub

    Private Sub Adm_Gestao_de_Utilizadores_Click(sender As Object, e As EventArgs) Handles Adm_Gestao_de_Utilizadores.Click
        ' Passes the project's default FormRst1Utilizadores instance, while every other screen
        ' here is created with New on each click.
        AbreEcra(FormRst1Utilizadores, sender)
    End Sub

    Private Sub EditarGruposPerfisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarGruposPerfisToolStripMenuItem.Click
        AbreEcra(New FormRst1Perfis, sender)
    End Sub
#End Region

#Region "Ecrãs"
    Private Sub Tbl_Art_Artigos_Click(sender As Object, e As EventArgs) Handles Tbl_Art_Artigos.Click
        AbreEcra(New FormRst3Artigos, sender)
    End Sub

    Private Sub Tbl_Art_Pecas_Click(sender As Object, e As EventArgs) Handles Tbl_Art_Pecas.Click
        AbreEcra(New FormRst3Pecas, sender)
    End Sub

    Private Sub Tbl_Mapas_Click(sender As Object, e As EventArgs) Handles Tbl_Mapas.Click, Cons_Mapas.Click
        AbreEcra(New FormMapas, sender)
    End Sub

    Private Sub EntradasFornecedor_Click(sender As Object, e As EventArgs) Handles Mov_Rec_Ent_MatPrima.Click, Botao_Entradas_For.Click
        AbreEcra(New FormRst2EntradaForn, sender)
    End Sub

    Private Sub EntradasCliente_Click(sender As Object, e As EventArgs) Handles Mov_Rec_Ent_PecasCliente.Click, Botao_Entradas_Cli.Click
        AbreEcra(New Form2Entradas, sender)
    End Sub

    Private Sub CriarDesenhosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CriarDesenhosToolStripMenuItem.Click
        AbreEcra(New FormRst2EntradaAmostras, sender)
    End Sub

    Private Sub GerirDesenhosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerirDesenhosToolStripMenuItem.Click
        AbreEcra(New FormRst3DesenhoVersoes, sender)
    End Sub

    Private Sub CriarQuadrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CriarQuadrosToolStripMenuItem.Click
        AbreEcra(New FormRst3CriarQuadros, sender)
    End Sub

    Private Sub AtribuirQuadrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtribuirQuadrosToolStripMenuItem.Click
        AbreEcra(New FormRst3QuadroCamada, sender)
    End Sub

    Private Sub Formulas_Click(sender As Object, e As EventArgs) Handles TintaToolStripMenuItem.Click, Tbl_Amo_Formulas.Click
        AbreEcra(New FormRst3CozinhaCores, sender)
    End Sub

    Private Sub AmostrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AmostrasToolStripMenuItem.Click
        AbreEcra(New FormRst3Amostras, sender)
    End Sub

    Private Sub AvaliarVersõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvaliarVersõesToolStripMenuItem.Click
        AbreEcra(New FormRst3AvaliaAmostras, sender)
    End Sub

    Private Sub ProduçãoAmostrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProduçãoAmostrasToolStripMenuItem.Click
        AbreEcra(New FormProdAmostras, sender)
    End Sub

    Private Sub AmostrasSublimaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AmostrasSublimaçãoToolStripMenuItem.Click
        AbreEcra(New FormSubAmostras, sender)
    End Sub

    Private Sub EntradaEstufa_Click(sender As Object, e As EventArgs) Handles Mov_Prod_EntEstufa.Click, Botao_Prod_EntEstufa.Click
        AbreEcra(New Form2EstampagemSaida, sender)
    End Sub

    Private Sub SaidaEstufa_Click(sender As Object, e As EventArgs) Handles Mov_Prod_SaidaEstufa.Click, Botao_Prod_SaidaEstufa.Click
        AbreEcra(New Form2EstufaSaida, sender)
    End Sub

    Private Sub Planeamento_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, EcrasPlaneamentoToolStripMenuItem.Click
        AbreEcra(New FormRst3Planeamento, sender)
    End Sub

    Private Sub PausasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PausasToolStripMenuItem.Click
        AbreEcra(New FormRst3PausaMaquinas, sender)
    End Sub

    Private Sub ControloQtdsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControloQtdsToolStripMenuItem.Click
        AbreEcra(New FormRst3QuantidadeRecuperada, sender)
    End Sub

    Private Sub TintasProducao_Click(sender As Object, e As EventArgs) Handles ControloDeTintasEmProduçãoToolStripMenuItem.Click, Botao_Tinta_Producao.Click
        AbreEcra(New FormControloTintasProd, sender)
    End Sub

    Private Sub LocalizaçãoQuadrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LocalizaçãoQuadrosToolStripMenuItem.Click
        AbreEcra(New FormLocalizacaoQuadros, sender)
    End Sub

    Private Sub Transferencias_Click(sender As Object, e As EventArgs) Handles Mov_Arm_TransfArmazem.Click, Botao_Tranf_Armazem.Click
        AbreEcra(New FormManutencaoStock, sender)
    End Sub

    Private Sub Etiquetas_Click(sender As Object, e As EventArgs) Handles ManutençãoEtiquetasToolStripMenuItem.Click, Cons_ReimpressaoEtiquetas.Click
        AbreEcra(New Form3CorrigirSSCC, sender)
    End Sub

    Private Sub Expedicao_Click(sender As Object, e As EventArgs) Handles Mov_Exp_Expedicao.Click, Botao_Picking_Expedicao.Click
        AbreEcra(New Form2Expedicao, sender)
    End Sub

    Private Sub ConsultasStock_Click(sender As Object, e As EventArgs) Handles Cons_Cons_ConsultasStock.Click, Botao_Cons_ConsultasStock.Click
        AbreEcra(New FormConsultaStock, sender)
    End Sub

    ''' <summary>
    ''' Opens the same screen as Transferencias_Click, from two other menu items.
    ''' </summary>
    Private Sub ManutencaoStock_Click(sender As Object, e As EventArgs) Handles ManutençãoDeStockToolStripMenuItem.Click, EtiquetagemMPToolStripMenuItem.Click
        AbreEcra(New FormManutencaoStock, sender)
    End Sub

    Private Sub Util_X64_Click(sender As Object, e As EventArgs) Handles Util_X64.Click
        AbreEcra(New FormRst1X64Comunications, sender)
    End Sub

    Private Sub Util_Calculadora_Click(sender As Object, e As EventArgs) Handles Util_Calculadora.Click
        ' A failure to start the calculator is shown as a message instead of propagating.
        Try
            Process.Start("calc.exe")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Util_SelectImpressora_Click(sender As Object, e As EventArgs) Handles Util_SelectImpressora.Click
        ' Cancelling the dialog keeps the printer already stored in Class_RstGlobais.Impressora.
        If PrintDialog1.ShowDialog() <> DialogResult.OK Then Return
        Class_RstGlobais.Impressora = PrintDialog1.PrinterSettings.PrinterName
    End Sub

    ''' <summary>
    ''' Menu items whose screen this version of the program does not have.
    ''' </summary>
    Private Sub SemEcra_Click(sender As Object, e As EventArgs) Handles Tbl_Art_Tamanho.Click, Tbl_Equip_Maquinas.Click, TiposDeAlteraçõesToolStripMenuItem.Click, TiposDeComponentesToolStripMenuItem.Click, Mov_Prod_PreparaMaq.Click, EtiquetarProdutosToolStripMenuItem.Click, Util_EditarEtiquetas.Click
        ' The item's own text names the missing screen in the message.
        MsgBox(CType(sender, ToolStripItem).Text & ": não disponível nesta versão.", MsgBoxStyle.Information)
    End Sub
#End Region

#Region "Teclado e balança"
    ''' <summary>
    ''' Botao_Toutch_On is shown while Teclado is True. Clicking it sets Teclado to False and shows
    ''' Botao_Touch_Off, and Botao_Touch_Off_Click reverses both.
    ''' </summary>
    Private Sub Botao_Toutch_On_Click(sender As Object, e As EventArgs) Handles Botao_Toutch_On.Click
        Class_RstGlobais.Teclado = False
        Botao_Toutch_On.Visible = False
        Botao_Touch_Off.Visible = True
    End Sub

    Private Sub Botao_Touch_Off_Click(sender As Object, e As EventArgs) Handles Botao_Touch_Off.Click
        Class_RstGlobais.Teclado = True
        Botao_Touch_Off.Visible = False
        Botao_Toutch_On.Visible = True
    End Sub

    Private Sub Botao_Balanca_Off_Click(sender As Object, e As EventArgs) Handles Botao_Balanca_Off.Click
        Try
            ' Opens the port named in COM_Balanca_A with the SerialPort defaults except NewLine.
            ' Frames end in CR LF, which is what ReadLine splits on.
            PortaBalanca = New IO.Ports.SerialPort(Class_RstGlobais.COM_Balanca_A)
            PortaBalanca.NewLine = vbCrLf
            PortaBalanca.Open()
        Catch ex As Exception
            ' On failure the port is dropped and the buttons stay as they were, so the scale still
            ' counts as off.
            PortaBalanca = Nothing
            MsgBox("Balança: " & ex.Message, MsgBoxStyle.Exclamation)
            Return
        End Try
        ' The timer starts only once the port is open, and the buttons swap to show the scale as
        ' on.
        TimerBalanca.Start()
        Botao_Balanca_Off.Visible = False
        Botao_Balanca_On.Visible = True
        Balanca_Label.Visible = True
    End Sub

    Private Sub Botao_Balanca_On_Click(sender As Object, e As EventArgs) Handles Botao_Balanca_On.Click
        DesligaBalanca()
        Botao_Balanca_On.Visible = False
        Botao_Balanca_Off.Visible = True
        Balanca_Label.Visible = False
    End Sub

    ''' <summary>
    ''' Stops the timer before closing, so no tick reads a closing port. Called while the scale is
    ''' off, it only stops the timer.
    ''' </summary>
    Private Sub DesligaBalanca()
        TimerBalanca.Stop()
        If PortaBalanca IsNot Nothing Then PortaBalanca.Close()
        PortaBalanca = Nothing
    End Sub

    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick
        ' Ticks do nothing while the scale is off or the port has closed.
        If PortaBalanca Is Nothing OrElse Not PortaBalanca.IsOpen Then Return
        ' Only TimeoutException is caught; on a timeout the readings stay as they were for that
        ' tick.
        Try
            Dim linha As String = Nothing
            ' Reads every frame waiting and keeps only the last, so the weight shown is the most
            ' recent one and old frames do not pile up.
            While PortaBalanca.BytesToRead > 0
                linha = PortaBalanca.ReadLine()
            End While
            ' A tick with no data keeps the previous weight.
            If linha IsNot Nothing Then LeTrama(linha)
        Catch ex As TimeoutException
        End Try
        ' Shows the last weight with three decimals on every tick, even when no new frame came.
        Balanca_Label.Text = FormatNumber(PesoBalanca, 3)
    End Sub

    ''' <summary>
    ''' Reads one frame of the scale: "ST,GS,+0012.345kg".
    ''' </summary>
    Public Sub LeTrama(linha As String)
        ' For example, "ST,GS,+0012.345kg" splits into "ST", "GS" and "+0012.345kg".
        Dim partes() As String = linha.Trim.Split(","c)
        ' With fewer than three fields the frame is ignored and all readings stay as they were.
        If partes.Length < 3 Then Return
        ' Lower-casing first lets both "kg" and "KG" be removed. "+0012.345kg" becomes "0012.345",
        ' and a minus sign is kept.
        Dim valor As String = partes(2).ToLower.Replace("kg", "").Replace("+", "").Trim
        Dim peso As Double
        ' The invariant culture reads "." as the decimal point whatever the PC's regional
        ' settings, so "0012.345" becomes 12.345. Text that does not parse leaves every field
        ' unchanged.
        If Not Double.TryParse(valor, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, peso) Then Return
        ' The fields are updated only after a successful parse, so all of them describe the same
        ' frame.
        LastRecept = linha.Trim
        PesoBalanca = peso
        ' Both comparisons are exact and case-sensitive. "ST,GS,+0012.345kg" gives 12.345, stable,
        ' not net; "US,NT,-0000.500kg" gives -0.5, unstable, net.
        PesoEstavel = partes(0) = "ST"
        PesoNet = partes(1) = "NT"
    End Sub
#End Region

End Class
