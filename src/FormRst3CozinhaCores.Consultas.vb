' Reads and displays data for a paint-mixing form, and links it to a weighing scale. Each lookup
' opens its own connection from the shared `conexao` string and runs one parameterised query. It
' reads the first row, swallows any error and returns a default: 0, an empty string or an empty
' table. The Limpa routines clear the screen in a cascade: client, then design, then version, then
' layer. Load resets the labels, fills the warehouse and year combos, then loads clients and open
' buckets. While the scale is switched on, TimerBalanca compares the main form's scale reading
' against the totals shown on each tab.
Imports System.Data.SqlClient
Imports BETRACEDLL.ClassPrinterLabel
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.Semente
Imports Eticadata.ERP
Imports Eticadata.Tables
Imports System.ComponentModel

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the component-type id for a type code. If no row matches, Read returns False,
    ''' reading the column throws, the Catch swallows it and the result stays 0. The connection is
    ''' closed in Finally whatever happens.
    ''' </summary>
    Public Function GetIdTpComp(Tipo As String) As Integer
        Dim result As Integer

        Dim valor As String = Tipo

        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao

        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [IntIdTpComponente] FROM [T036_TiposComponentes] WHERE [StrCodTpComponente] = @Tipo"
            ' A Nothing code is sent as an empty string, so the parameter always carries a value.
            oCmd.Parameters.AddWithValue("@Tipo", If(valor, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            oReader.Read()
            result = oReader("IntIdTpComponente")

            oReader.Close()

        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Takes the description from the newest matching SSCC header (highest intIdCabSSCC) with an
    ''' empty StrPeça. It falls back to the ERP article table when that gives an empty string,
    ''' because no row was found, the value could not convert or the stored text is empty.
    ''' </summary>
    Private Function GetDescArtigoByArtigo(Artigo As String) As String
        Dim Descricao As String = ""
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao

        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT TOP 1 [strArtigoDescricao] FROM [M01_SSCC_Cab] " &
                " WHERE [StrPeça] = '' AND [strArtigoCodigo] = @Artigo" &
                " ORDER BY intIdCabSSCC DESC"
            oCmd.Parameters.AddWithValue("@Artigo", If(Artigo, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            oReader.Read()
            Descricao = oReader("strArtigoDescricao")

            oReader.Close()
        Catch ex As Exception

        Finally
            oConn.Close()
        End Try
        If Descricao = "" Then
            ' Only an article whose IsNew is False supplies its description; otherwise the result
            ' stays empty.
            Dim artigo1 As Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(Artigo)
            If Not artigo1.IsNew Then
                Descricao = artigo1.Descricao
            End If
        End If
        Return Descricao
    End Function

    ''' <summary>
    ''' Returns the formula count for a design code from the view, or 0 when no row is found or the
    ''' read fails.
    ''' </summary>
    Private Function GetCountFormulas(CodDesenho As String) As Integer
        Dim valor As Integer = 0
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao
        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [CountFormulas] FROM [View_ListaCountFormulasPorDesenho] WHERE [StrCodDesenho] = @CodDesenho"
            oCmd.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            oReader.Read()
            valor = oReader("CountFormulas")

            oReader.Close()

        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

        Return valor
    End Function


    ''' <summary>
    ''' Returns the weight stored on the SSCC header with this SSCC code. HasRows guards the Read,
    ''' and the inner Catch turns a value that cannot convert to Double into 0. If several headers
    ''' match, only the first row read is used.
    ''' </summary>
    Private Function GetPesoBalde(SSCC As String) As Double
        Dim valor As Double = 0
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao
        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [fltPeso] FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC"
            oCmd.Parameters.AddWithValue("@SSCC", If(SSCC, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            If oReader.HasRows Then
                oReader.Read()
                Try
                    valor = oReader("fltPeso")
                Catch ex1 As Exception
                    valor = 0
                End Try
            End If

            oReader.Close()

        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

        Return valor
    End Function

    ''' <summary>
    ''' Builds an in-memory table of id, consumption type and quantity for every consumption row
    ''' linked to the header id. An empty result or a failed query returns the table with its three
    ''' columns but no rows.
    ''' </summary>
    Private Function GetListaConsumos(SSCC As Integer) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("id", GetType(Integer))
        dt.Columns.Add("tipo", GetType(Integer))
        dt.Columns.Add("quantidade", GetType(Decimal))

        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao
        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT intId, intIdTipoConsumo, fltQtdConsumo FROM M03_TintasProducao_Consumos WHERE intIdSSCC_Cab = @SSCC"

            oCmd.Parameters.AddWithValue("SSCC", SSCC)

            Dim oReader As SqlClient.SqlDataReader
            oReader = oCmd.ExecuteReader

            If oReader.HasRows Then
                While oReader.Read()

                    Try
                        ' A row the table cannot accept is dropped silently and the loop carries
                        ' on with the next one.
                        dt.Rows.Add(oReader("intId"), oReader("intIdTipoConsumo"), oReader("fltQtdConsumo"))
                    Catch ex As Exception

                    End Try

                End While
            End If

            oReader.Close()
        Catch ex As Exception
        Finally
            oConn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Adds up the quantity column of GetListaConsumos. For example, rows of 1.5 and 2.25 give
    ''' 3.75, and no rows gives 0.
    ''' </summary>
    Private Function GetTotalConsumos(SSCC As Integer) As Decimal
        Dim dt As DataTable = GetListaConsumos(SSCC)
        Dim total As Decimal = 0
        For Each linha As DataRow In dt.Rows
            total += linha("quantidade")
        Next
        Return total
    End Function

    ''' <summary>
    ''' Same lookup shape as GetPesoBalde, but returns fltQtdActual from the header. Returns 0 when
    ''' there is no row or the value cannot convert.
    ''' </summary>
    Private Function GetQtdTinta(SSCC As String) As Double
        Dim valor As Double = 0
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao
        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [fltQtdActual] FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC"
            oCmd.Parameters.AddWithValue("@SSCC", If(SSCC, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            If oReader.HasRows Then
                oReader.Read()
                Try
                    valor = oReader("fltQtdActual")
                Catch ex1 As Exception
                    valor = 0
                End Try
            End If

            oReader.Close()

        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

        Return valor
    End Function

    ''' <summary>
    ''' Returns the lot of the SSCC, considering only headers with an empty StrPeça. When nothing
    ''' matches, the read throws inside the Try and the result stays "".
    ''' </summary>
    Private Function GetLote(SSCC As String) As String
        Dim valor As String = ""
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao
        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [strIA_10_Lote] FROM [M01_SSCC_Cab] WHERE [StrPeça] = '' AND [strIA_00_SSCC] = @SSCC"
            oCmd.Parameters.AddWithValue("@SSCC", If(SSCC, ""))

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            oReader.Read()
            valor = oReader("strIA_10_Lote")

            oReader.Close()
        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

        Return valor
    End Function

    ''' <summary>
    ''' Builds a six-character RRGGBB string. Hex gives uppercase digits with no padding, so single
    ''' digits get a leading zero. For example, r=255, g=8, b=0 gives "FF", "08" and "00", which
    ''' join to "FF0800".
    ''' </summary>
    Private Function VBHexColor(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As String
        Dim sR As String = ""
        Dim sG As String = ""
        Dim sB As String = ""

        sR = Hex(r)
        sG = Hex(g)
        sB = Hex(b)

        If Len(sR) = 1 Then sR = "0" & sR
        If Len(sG) = 1 Then sG = "0" & sG
        If Len(sB) = 1 Then sB = "0" & sB

        VBHexColor = sR & sG & sB

    End Function


    ''' <summary>
    ''' Top of the clearing cascade. LimpaDesenho calls LimpaVersao, which calls LimpaCamada, so
    ''' clearing the client also clears every level below it before its own panels are emptied.
    ''' </summary>
    Private Sub LimpaCliente()
        LabelCodCliente.Text = ""
        LabelNomeCliente.Text = ""

        LimpaDesenho()

        FlowLayoutPanelAmostras.Controls.Clear()

        FlowLayoutPanelDesenhosProd.Controls.Clear()
    End Sub

    Private Sub LimpaDesenho()
        LabelCodDesenho.Text = ""
        ' The Tag is reset with the Text, so no design id remains once the label is blank.
        LabelCodDesenho.Tag = Nothing

        LabelDescDesenho.Text = ""
        LabelCadernoEncargos.Text = ""
        PictureBoxDesenho.Image = PictureBoxDesenho.InitialImage

        LimpaVersao()

        FlowLayoutPanelVersoes.Controls.Clear()
    End Sub

    Private Sub LimpaVersao()
        LabelVersao.Text = ""
        LabelVersao.Tag = Nothing

        LabelObsVersao.Text = ""

        LimpaCamada()

        FlowLayoutPanelCamadas.Controls.Clear()
    End Sub

    Private Sub LimpaCamada()
        LabelCamada.Text = ""
        LabelCamada.Tag = Nothing

        LabelSSCC.Text = ""
        ' This Tag is reset to 0 rather than Nothing, unlike the Tags at the other levels.
        LabelSSCC.Tag = 0

        LabelArtigo.Text = ""

        DataGridViewConsumos.Rows.Clear()

        DataGridViewFormula.Rows.Clear()

    End Sub

    ''' <summary>
    ''' The quantity labels read by TimerBalanca_Tick are set to "0", not to an empty string,
    ''' because the timer converts them with CDec. CDec("") would throw.
    ''' </summary>
    Private Sub LimpaTabConsumos()
        LabelRstSSCC.Text = String.Empty
        LabelRstCodBarSSCC.Text = String.Empty
        LabelRstCodArtigo.Text = String.Empty
        LabelRstDescritivo.Text = String.Empty
        LabelRstQtd.Text = String.Empty
        LabelQtdAtual.Text = "0"
        LabelRstQtdBalde.Text = String.Empty
        LabelQtdBalde.Text = "0"
        LabelRstLote.Text = String.Empty
        LabelRstDataValidade.Text = String.Empty
        LabelRstArmazem.Text = String.Empty
        LabelRstEliminado.Visible = False
        LabelPesoAssociado.Text = "0"
        LabelSSCCAssociado.Text = String.Empty
        LabelQtdARetirar.Text = "0"
        TextBoxQtdNova.Text = "0"
        TextBoxSSCC.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the test tab so only adding is possible, with save and print disabled. The weight
    ''' labels go to "0" because the timer converts them with CDbl on every tick.
    ''' </summary>
    Private Sub LimpaTabTestes()
        LabelSSCCTeste.Text = String.Empty
        LabelSSCCTeste.Tag = 0
        TextBoxCodArtigoTeste.Text = String.Empty
        ButtonAdicionarTeste.Enabled = True
        ButtonGravaTeste.Enabled = False
        ButtonImprimeTeste.Enabled = False
        DataGridViewTeste.Rows.Clear()
        LabelPesoBaldeTeste.Text = "0"
        LabelTotalBalancaTeste.Text = "0"
    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed, then forces a garbage collection.
    ''' </summary>
    Private Sub FormRst3CozinhaCores_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The order matters here. Labels are cleared and numeric before the timer can run, and the
    ''' warehouse list is filled before ScrArmazem is selected in the three combos. A SelectedItem
    ''' that is not in Items leaves no selection.
    ''' </summary>
    Private Sub FormRst3CozinhaCores_Load(sender As Object,
                                 e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        ' Start followed by Enabled = False leaves the timer stopped, matching BitBalanca = False
        ' until the scale button is pressed.
        TimerBalanca.Start()
        BitBalanca = False
        ToolTip1.SetToolTip(ButtonAtivaBalanca, "Activar Balança")
        ButtonAtivaBalanca.Image = My.Resources.balanca_off_52

        TableLayoutPanelPad.Enabled = True
        TableLayoutPanelPad.Visible = True

        TableLayoutPadPanelProd.Enabled = True
        TableLayoutPadPanelProd.Visible = True

        TableLayoutPadPanelTeste.Enabled = True
        TableLayoutPadPanelTeste.Visible = True

        TimerBalanca.Enabled = False

        TextBoxQtdNova.ReadOnly = False

        ' LimpaCliente empties LabelCodCliente. Because of that, the year combos'
        ' SelectedIndexChanged handlers, fired by the loop below, skip loading samples and
        ' approved designs.
        LimpaCliente()

        LimpaTabConsumos()

        CarregaArmazens()

        ComboBoxArmazem.SelectedItem = ScrArmazem
        ComboBoxArmazemProd.SelectedItem = ScrArmazem
        ComboBoxArmazemTeste.SelectedItem = ScrArmazem

        ComboBoxAno.Items.Clear()
        ComboBoxAnoAprov.Items.Clear()

        'Colocar os anos disponiveis nas combos dos anos
        Dim ListaAnos As List(Of String) = CarregaAnosTrabalho()
        Dim i As Integer
        ' Adds every year to both combos and selects the one equal to the current year. If the
        ' current year is absent, no year stays selected.
        For i = 0 To ListaAnos.Count - 1
            ComboBoxAno.Items.Add(ListaAnos.Item(i))
            ComboBoxAnoAprov.Items.Add(ListaAnos.Item(i))

            If CDbl(ListaAnos.Item(i).ToString()) = Date.Now.Year Then
                ComboBoxAno.SelectedIndex = i
                ComboBoxAnoAprov.SelectedIndex = i
            End If
        Next

        CarregaClientes()

        CarregaBaldesEmAberto()

    End Sub

    ''' <summary>
    ''' Stops and disposes the scale timer so that no Tick runs while the form is closing.
    ''' </summary>
    Private Sub FormRst3CozinhaCores_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            TimerBalanca.Enabled = False
            TimerBalanca.Dispose()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills all three warehouse combos with the same codes, taken from rows where CA_TPROD = 1,
    ''' and walks every result set the reader returns. A value that fails to read is still added, as
    ''' an empty item. The main form's progress bar is reset in Finally.
    ''' </summary>
    Private Sub CarregaArmazens()

        ComboBoxArmazem.Items.Clear()
        ComboBoxArmazemProd.Items.Clear()
        ComboBoxArmazemTeste.Items.Clear()

        Dim oReader As SqlDataReader

        Dim oConn As New SqlConnection

        oConn.ConnectionString = conexao

        Try
            oConn.Open()
            Dim oCmd As New SqlCommand

            oCmd.Connection = oConn

            oCmd.CommandText = "SELECT [strCodigo] FROM [View_ListaArmazens] WHERE [CA_TPROD] = 1"

            oReader = oCmd.ExecuteReader

            If oReader.HasRows Then
                Do
                    Do While oReader.Read()
                        Dim valor As String = ""
                        Try

                            valor = oReader("strCodigo")

                        Catch ex1 As Exception

                        End Try

                        ComboBoxArmazem.Items.Add(valor)
                        ComboBoxArmazemProd.Items.Add(valor)
                        ComboBoxArmazemTeste.Items.Add(valor)
                    Loop
                Loop While oReader.NextResult()

                ' The reader is closed only when rows were returned. Closing the connection in
                ' Finally ends it in the other case.
                oReader.Close()
            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            FormRst0Principal.ToolStripProgressBar1.Value = 0
            oConn.Close()
        End Try

    End Sub

    'Carrega os anos que temos em criação de desenhos para usar como filtro
    Private Function CarregaAnosTrabalho() As List(Of String)
        'Declaramos a lista que vamos devolver
        Dim etiValue As New List(Of String)

        'Abrimos a conexão
        Dim oConn As New SqlClient.SqlConnection
        oConn.ConnectionString = conexao

        Try
            oConn.Open()

            Dim oCmd As New SqlClient.SqlCommand
            oCmd.Connection = oConn

            ' Derives a year from each design code: trim, take the first three characters, keep
            ' the last two and prefix '20'. For example, "D24001" becomes "D24", then "24", then
            ' "2024". DISTINCT removes repeats and the list is sorted newest first, as strings.
            oCmd.CommandText = "SELECT DISTINCT '20' + RIGHT(LEFT(RTRIM([StrCodDesenho]), 3), 2) AS 'YEARS'FROM [T030_DesenhosCab] ORDER BY YEARS DESC"

            Dim oReader As SqlClient.SqlDataReader

            oReader = oCmd.ExecuteReader
            If oReader.HasRows Then
                Do
                    While oReader.Read()
                        Dim valor As String = ""
                        Try
                            valor = oReader.Item("YEARS")
                        Catch ex As Exception
                        End Try

                        etiValue.Add(valor)
                    End While
                Loop While oReader.NextResult()
                oReader.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message())
        Finally
            oConn.Close()
        End Try

        Return etiValue


    End Function

    ''' <summary>
    ''' Reloads samples only when TabControl2's TabIndex is 0, a client is shown and a year is
    ''' selected. `And` evaluates both sides.
    ''' </summary>
    Private Sub ComboBoxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAno.SelectedIndexChanged

        If TabControl2.TabIndex = 0 AndAlso (LabelCodCliente.Text <> "" And Not ComboBoxAno.SelectedItem = Nothing) Then
            CarregaAmostras()
        End If

    End Sub

    ''' <summary>
    ''' Reloads approved designs for the chosen year once a client is shown.
    ''' </summary>
    Private Sub ComboBoxAnoAprov_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAnoAprov.SelectedIndexChanged

        If LabelCodCliente.Text <> "" And Not ComboBoxAnoAprov.SelectedItem = Nothing Then
            CarregaDesenhosAprov()
        End If

    End Sub

    ''' <summary>
    ''' Runs only while the scale is switched on. When the main form's last reception starts with
    ''' "US", the add and bucket buttons are disabled; otherwise they are enabled. The validate and
    ''' cancel buttons change with them only in consumption mode.
    ''' </summary>
    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick

        If FormRst0Principal.LastRecept.StartsWith("US") Then
            ButtonAdicionar.Enabled = False
            ButtonAdicionarProd.Enabled = False
            ButtonBalde.Enabled = False
            ButtonBaldeProd.Enabled = False
            If BitConsProducao Then
                ButtonValidaBaixa.Enabled = False
                ButtonCancelaBaixa.Enabled = False
            End If
        Else
            ButtonAdicionar.Enabled = True
            ButtonAdicionarProd.Enabled = True
            ButtonBalde.Enabled = True
            ButtonBaldeProd.Enabled = True
            If BitConsProducao Then
                ButtonValidaBaixa.Enabled = True
                ButtonCancelaBaixa.Enabled = True
            End If
        End If

        Dim pesoAtualArmazem As Double = FormRst0Principal.PesoBalanca

        ' The reading is shown with four decimals, and the differences below are computed from
        ' this label text, not from the raw value.
        LabelPesoBalanca.Text = FormatNumber(pesoAtualArmazem, 4)

        ' Each difference is the scale reading minus the tab's running total plus its bucket
        ' weight, rounded to four decimals. For example, 1.5 − (1.2 + 0.25) = 0.05, which is shown
        ' as the last addition.
        Dim diferenca As Double = CDbl(FormatNumber(CDbl(LabelPesoBalanca.Text) - (CDbl(LabelTotalBalanca.Text) + CDbl(LabelRstPesoBalde.Text)), 4))

        Dim diferencaProd As Double = CDbl(FormatNumber(CDbl(LabelPesoBalanca.Text) - (CDbl(LabelTotalBalancaProd.Text) + CDbl(LabelPesoBaldeProd.Text)), 4))

        Dim diferencaTeste As Double = CDbl(FormatNumber(CDbl(LabelPesoBalanca.Text) - (CDbl(LabelTotalBalancaTeste.Text) + CDbl(LabelPesoBaldeTeste.Text)), 4))

        LabelUltimaAdicao.Text = diferenca
        LabelUltimaAdicaoProd.Text = diferencaProd
        LabelUltimaAdicaoTeste.Text = diferencaTeste

        ' A negative difference, meaning the scale reads less than the expected total, enables the
        ' adjustment button. The first difference drives ButtonAcertoMisturaProd, the production
        ' one drives ButtonAcertoMisturaProdInt and the test one drives ButtonAcertoMisturaTestes.
        If diferenca < 0 Then
            ButtonAcertoMisturaProd.Enabled = True
        Else
            ButtonAcertoMisturaProd.Enabled = False
        End If

        If diferencaProd < 0 Then
            ButtonAcertoMisturaProdInt.Enabled = True
        Else
            ButtonAcertoMisturaProdInt.Enabled = False
        End If

        If diferencaTeste < 0 Then
            ButtonAcertoMisturaTestes.Enabled = True
        Else
            ButtonAcertoMisturaTestes.Enabled = False
        End If

        ' In consumption mode the bucket weight cancels out, so the amount to remove is qtdAtual
        ' minus the reading. For example, with 10 current, 0.5 bucket and a reading of 7.25: (10 −
        ' 0.5) − (7.25 − 0.5) = 2.75. The new quantity is then filled from the scale reading.
        If BitConsProducao Then
            Dim qtdAtual As Decimal = CDec(LabelQtdAtual.Text)
            Dim qtdBalde As Decimal = CDec(LabelQtdBalde.Text)
            Dim pesoLido As Decimal = CDec(LabelPesoBalanca.Text)


            Dim qtdAtualSemBalde As Decimal = qtdAtual - qtdBalde
            Dim pesoLidoSemBalde As Decimal = pesoLido - qtdBalde
            Dim valorARetirar As Decimal = qtdAtualSemBalde - pesoLidoSemBalde

            LabelQtdARetirar.Text = FormatNumber(valorARetirar, 4)

            TextBoxQtdNova.Text = FormatNumber(CDec(LabelPesoBalanca.Text), 4)
        End If

        ' Repaints on every tick so the labels follow the scale without waiting for other events.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Toggles the scale. When it is on, the keypads are hidden and disabled, the timer runs and
    ''' TextBoxQtdNova is read-only because the timer writes into it. When it is off, each of these
    ''' is reversed.
    ''' </summary>
    Private Sub ButtonAtivaBalanca_Click(sender As Object, e As EventArgs) Handles ButtonAtivaBalanca.Click

        If BitBalanca = True Then
            BitBalanca = False
            ToolTip1.SetToolTip(ButtonAtivaBalanca, "Activar Balança")
            ButtonAtivaBalanca.Image = My.Resources.balanca_off_52
            TableLayoutPanelPad.Enabled = True
            TableLayoutPanelPad.Visible = True
            TableLayoutPadPanelProd.Enabled = True
            TableLayoutPadPanelProd.Visible = True
            TableLayoutPadPanelTeste.Enabled = True
            TableLayoutPadPanelTeste.Visible = True
            TimerBalanca.Enabled = False
            TextBoxQtdNova.ReadOnly = False
        Else
            Try
                BitBalanca = True
                ToolTip1.SetToolTip(ButtonAtivaBalanca, "Desactivar Balança")
                ButtonAtivaBalanca.Image = My.Resources.balanca_on_52
                TableLayoutPanelPad.Enabled = False
                TableLayoutPanelPad.Visible = False
                TableLayoutPadPanelProd.Enabled = False
                TableLayoutPadPanelProd.Visible = False
                TableLayoutPadPanelTeste.Enabled = False
                TableLayoutPadPanelTeste.Visible = False
                TimerBalanca.Enabled = True
                TextBoxQtdNova.ReadOnly = True

            Catch ex As Exception
                ' Any failure while switching on restores the full scale-off state, so the flag,
                ' timer and panels stay consistent.
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                TimerBalanca.Enabled = False
                BitBalanca = False
                ToolTip1.SetToolTip(ButtonAtivaBalanca, "Activar Balança")
                ButtonAtivaBalanca.Image = My.Resources.balanca_off_52
                TableLayoutPanelPad.Enabled = True
                TableLayoutPanelPad.Visible = True
                TableLayoutPadPanelProd.Enabled = True
                TableLayoutPadPanelProd.Visible = True
                TableLayoutPadPanelTeste.Enabled = True
                TableLayoutPadPanelTeste.Visible = True
                TextBoxQtdNova.ReadOnly = False

            End Try
        End If

    End Sub

End Class
