' Fills the form's drop-down lists from SQL Server lookup tables, recalculates derived fields
' (profile designation, ink total, packaging simulation, cost total, fibre composition) from text
' box values, and resets the header and detail fields. The calculation methods read other
' controls' Text, treat any value that fails conversion as 0 and write results back as text, so
' they depend only on what is on screen and can be rerun at any time. Each combo loader here
' clears its list, opens its own connection with the shared conexao string, adds one description
' per row in intId order and swallows database errors. LimpaDadosDetalhe deselects combo entries
' but keeps their items, while LimpaDadosCabecalho removes combo items outright.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraReports.UI
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Eticadata.Movs
Imports Eticadata
Imports eticadata.ERP
Imports eTicadata.EtiVersions

Partial Public Class FormSubAmostras
    Inherits Form

#Region "CARREGA COMBOS"

    ''' <summary>
    ''' Runs the loaders one after another; the loaders in this file clear their combo before
    ''' adding, so calling this again reloads those lists without duplicating entries.
    ''' </summary>
    Public Sub CarregaCombos()
        CarregaComboEstado()
        CarregaComboLadoSublimar()
        CarregaComboMaquina()
        CarregaComboMaquinaSublimacao()
        CarregaComboMultiPass()
        CarregaComboPapelImpressao()
        CarregaComboPapelProtecao()
        CarregaComboPerfil()
        CarregaComboQualidade()
        CarregaComboTinta()
        CarregaComboTipoSub()
        CarregaComboTiposCertificacao()
    End Sub


#End Region

#Region "CALCULOS"
    Public Sub CalculaPerfil()
        Try
            ' Joins profile, quality, multipass and the C, M, Y, K colour balance values with
            ' underscores, e.g. profile "P1", quality "Alta", multipass "4" and balances 10, 20,
            ' 30, 40 give "P1_Alta_4_10_20_30_40"; an empty field still keeps its underscores, so
            ' the result always has seven segments.
            TbParImpDesignacaoPerfil.Text = CbParImpPerfil.Text & "_" & CbParImpQualidade.Text & "_" & CbParImpMultiPass.Text & "_" & TbColorBalanceCyan.Text & "_" & TbColorBalanceMagenta.Text & "_" & TbColorBalanceYellow.Text & "_" & TbColorBalanceBlack.Text
        Catch ex As Exception
            ' Reached only if reading or joining the texts throws; empty fields do not throw and
            ' just leave empty segments.
            MsgBox("Por favor verifique os parametros de Impressão")
        End Try
    End Sub


    'CALCULO AUTOMATICO DO CONSUMO DE TINTA
    Public Sub CalculaConsumoTinta()
        ' Each channel starts at 0 so a channel whose text cannot be converted adds nothing to the
        ' total instead of stopping the sum.
        Dim UneConsumoC As Double = 0
        Dim UneConsumoM As Double = 0
        Dim UneConsumoY As Double = 0
        Dim UneConsumoK As Double = 0

        ' The String-to-Double assignment converts implicitly; an empty or non-numeric text
        ' throws, and the empty Catch leaves the channel at 0.
        Try
            UneConsumoC = TbConsTintaCyan.Text
        Catch ex As Exception

        End Try
        Try
            UneConsumoM = TbConsTintaMagenta.Text
        Catch ex As Exception

        End Try
        Try
            UneConsumoY = TbConsTintaYellow.Text
        Catch ex As Exception

        End Try
        Try
            UneConsumoK = TbConsTintaBlack.Text
        Catch ex As Exception

        End Try

        ' Example: cyan 12, magenta 8.5, yellow empty and black 4 give 24.5, since the empty
        ' yellow counts as 0; the Double sum is converted back to text for display.
        Me.TbConsTintaTotal.Text = UneConsumoC + UneConsumoM + UneConsumoY + UneConsumoK
    End Sub


    'CALCULO AUTOMATICO DA CAPACIDADE DE EMBALAGEM DO SIMULADOR DE IMPRESSAO 
    Public Sub CalculaEmbalagens()
        'DECLARACAO DE VARIAVEIS 
        Dim UneQtdEncomenda As Double = 0
        Dim UneLarguraImpressao As Double = 0
        Dim UneConsumoC As Double = 0
        Dim UneConsumoM As Double = 0
        Dim UneConsumoY As Double = 0
        Dim UneConsumoK As Double = 0

        'leitura parametros simulador
        Try
            UneQtdEncomenda = Convert.ToDouble(TbConsSimQtdEnc.Text)
        Catch ex As Exception
        End Try
        Try
            UneLarguraImpressao = Convert.ToDouble(TbConsSimLarguraImp.Text)
        Catch ex As Exception
        End Try
        Try
            UneConsumoC = Convert.ToDouble(TbConsTintaCyan.Text)
        Catch ex As Exception
        End Try
        Try
            UneConsumoM = Convert.ToDouble(TbConsTintaMagenta.Text)
        Catch ex As Exception
        End Try
        Try
            UneConsumoY = Convert.ToDouble(TbConsTintaYellow.Text)
        Catch ex As Exception
        End Try
        Try
            UneConsumoK = Convert.ToDouble(TbConsTintaBlack.Text)
        Catch ex As Exception
        End Try

        'DECLARACAO DE VARIAVEIS PARA CALCULO
        Dim UneQtdMatC As Double
        Dim UneQtdMatM As Double
        Dim UneQtdMatY As Double
        Dim UneQtdMatK As Double

        ' Per channel, material quantity is order quantity × print width × channel consumption /
        ' 1000, and the packaging count is that quantity / 10 rounded up to a whole number.
        Dim UneCapEmbC, UneCapEmbM, UneCapEmbY, UneCapEmbK As Double

        'CALCULO DOS VALORES
        UneQtdMatC = UneQtdEncomenda * UneLarguraImpressao * UneConsumoC / 1000
        UneQtdMatM = UneQtdEncomenda * UneLarguraImpressao * UneConsumoM / 1000
        UneQtdMatY = UneQtdEncomenda * UneLarguraImpressao * UneConsumoY / 1000
        UneQtdMatK = UneQtdEncomenda * UneLarguraImpressao * UneConsumoK / 1000

        ' Ceiling turns any fraction into one more unit: order 2000, width 1.8 and cyan
        ' consumption 15 give 2000 × 1.8 × 15 / 1000 = 54, and 54 / 10 = 5.4 becomes 6; a zero in
        ' any input gives 0 for that channel.
        UneCapEmbC = Math.Ceiling(UneQtdMatC / 10)
        UneCapEmbM = Math.Ceiling(UneQtdMatM / 10)
        UneCapEmbY = Math.Ceiling(UneQtdMatY / 10)
        UneCapEmbK = Math.Ceiling(UneQtdMatK / 10)

        'ESCREVER NAS CAIXAS 
        Me.TbConsSimCapEmbCyan.Text = UneCapEmbC
        ' The rounded-up counts go to the CapEmb boxes, converted to text implicitly.
        Me.TbConsSimCapEmbMagenta.Text = UneCapEmbM
        Me.TbConsSimCapEmbYellow.Text = UneCapEmbY
        Me.TbConsSimCapEmbBlack.Text = UneCapEmbK

        ' The QtdEmb boxes receive the unrounded material quantity, so for a channel they differ
        ' from the CapEmb boxes by the factor of 10 and the rounding.
        Me.TbConsSimQtdEmbCyan.Text = UneQtdMatC
        Me.TbConsSimQtdEmbMagenta.Text = UneQtdMatM
        Me.TbConsSimQtdEmbYellow.Text = UneQtdMatY
        Me.TbConsSimQtdEmbBlack.Text = UneQtdMatK
    End Sub

    'CALCULO AUTOMATICO DO CUSTO TOTAL DO SIMULADOR DE IMPRESSAO 
    Public Sub CalculaCustoTotal()
        ' Each cost starts at 0 so a blank or non-numeric box counts as zero in the total.
        Dim UneCustoConsTinta As Double = 0
        Dim UneCustoConsPapelImp As Double = 0
        Dim UneCustoConsPapelProt As Double = 0

        ' Implicit conversion from text; a failure is swallowed and the cost stays 0.
        Try
            UneCustoConsTinta = Me.TbConsCustoConsTinta.Text
        Catch ex As Exception

        End Try
        Try
            UneCustoConsPapelImp = Me.TbConsCustoConsPapelImp.Text
        Catch ex As Exception

        End Try
        Try
            UneCustoConsPapelProt = Me.TbConsCustoConsPapelProt.Text
        Catch ex As Exception

        End Try


        ' Example: ink 120.5, print paper 80 and an empty protection paper box give 200.5.
        Me.TbConsCustoConsTotal.Text = UneCustoConsTinta + UneCustoConsPapelImp + UneCustoConsPapelProt
    End Sub

    'CALCULO AUTOMATICO DO TOTAL DA COMPOSICAO DO ARTIGO
    Public Sub CalculaComposicao()
        ' The six percentages start at 0 so any box that fails conversion is left out of the
        ' total.
        Dim PercCotton As Double = 0
        Dim PercPoliester As Double = 0
        Dim PercElastane As Double = 0
        Dim PercOutro1 As Double = 0
        Dim PercOutro2 As Double = 0
        Dim PercOutro3 As Double = 0


        ' Same implicit conversion pattern as the other calculations: a throw leaves the
        ' percentage at 0.
        Try
            PercCotton = TbCotton.Text
        Catch ex As Exception

        End Try
        Try
            PercPoliester = TbPoliester.Text
        Catch ex As Exception

        End Try
        Try
            PercElastane = TbElastane.Text
        Catch ex As Exception

        End Try
        Try
            PercOutro1 = TbComposicaoOutro1.Text
        Catch ex As Exception

        End Try
        Try
            PercOutro2 = TbComposicaoOutro2.Text
        Catch ex As Exception

        End Try
        Try
            PercOutro3 = TbComposicaoOutro3.Text
        Catch ex As Exception

        End Try

        ' Example: cotton 60, polyester 35, elastane 5 and the three other boxes at 0 give 100.
        TbTotalComposicao.Text = PercCotton + PercPoliester + PercElastane + PercOutro1 + PercOutro2 + PercOutro3

        ' Comparing the text with the number 100 converts the text back to a number, so the box
        ' turns green only for a total equal to 100; 95 or 100.5 gives salmon.
        If TbTotalComposicao.Text = 100 Then
            TbTotalComposicao.BackColor = Color.LightGreen
        Else
            TbTotalComposicao.BackColor = Color.LightSalmon
        End If

    End Sub

#End Region

#Region "LIMPA OS DADOS DOS CAMPOS CABEÇALHO E DETALHES"
    ''' <summary>
    ''' Detail combos are deselected with SelectedIndex -1 but keep their items, so the lists filled
    ''' by CarregaCombos stay usable after a reset; the new production version button is disabled
    ''' and the date returns to the current time.
    ''' </summary>
    Public Sub LimpaDadosDetalhe()
        btnNovaVersaoProducao.Enabled = False
        tbInfoObs.Text = ""
        TbInfoSubContrato.Text = ""
        TbInfoFicheiroImpressao.Text = ""
        LblInfoDataEdicao.Text = ""
        LblInfoUserEdicao.Text = ""
        ChkInfoBloqueada.Checked = False
        ChkInfoOcsRcs.Checked = False
        TbInfoGuiasEntrada.Text = ""
        CbInfoEstado.SelectedIndex = -1
        TbInfoArtigoEnc.Text = ""
        CbInfoTipoSub.SelectedIndex = -1
        DtpInfoData.Value = DateTime.Now()
        TbInfoOsPo.Text = ""
        TbInfoVersaoNum.Text = ""
        TbInfoTipoVersao.Text = ""
        'LADO SUBLIMAR E DADOS MATERIA
        CbLadoSublimar.SelectedIndex = -1
        TbLarguraMateria.Text = ""
        TbMateriaArtigoCliente.Text = ""
        'COMPOSICAO DO ARTIGO
        TbComposicaoOutro1.Text = "0"
        TbComposicaoOutro2.Text = "0"
        TbComposicaoOutro3.Text = "0"
        TbComposicaoTipoOutro1.Text = ""
        TbComposicaoTipoOutro2.Text = ""
        TbComposicaoTipoOutro3.Text = ""
        TbTotalComposicao.Text = ""
        TbElastane.Text = "0"
        TbCotton.Text = "0"
        TbPoliester.Text = "0"
        'PARAMETROS DE IMPRESSAO
        TbParImpObs.Text = ""
        ' The profile designation is emptied here and is rebuilt only by CalculaPerfil.
        TbParImpDesignacaoPerfil.Text = ""
        TbParImpLarguraImpressao.Text = ""
        TbColorBalanceBlack.Text = ""
        TbColorBalanceCyan.Text = ""
        TbColorBalanceMagenta.Text = ""
        TbColorBalanceYellow.Text = ""
        CbParImpMultiPass.SelectedIndex = -1
        CbParImpQualidade.SelectedIndex = -1
        CbParImpPerfil.SelectedIndex = -1
        CbParImpFornecedor1.SelectedIndex = -1
        CbParImpFornecedor2.SelectedIndex = -1
        CbParImpPapelImpressao.SelectedIndex = -1
        CbParImpPapelProtecao.SelectedIndex = -1
        CbParImpTinta.SelectedIndex = -1
        CbParImpMaquina.SelectedIndex = -1
        'COLOR REPLACE
        TbColorReplace1.Text = ""
        TbColorReplace2.Text = ""
        TbColorReplace3.Text = ""
        TbColorReplace4.Text = ""
        TbColorReplaceOut_C1.Text = ""
        TbColorReplaceOut_C2.Text = ""
        TbColorReplaceOut_C3.Text = ""
        TbColorReplaceOut_C4.Text = ""
        TbColorReplaceOut_K1.Text = ""
        TbColorReplaceOut_K2.Text = ""
        TbColorReplaceOut_K3.Text = ""
        TbColorReplaceOut_K4.Text = ""
        TbColorReplaceOut_M1.Text = ""
        TbColorReplaceOut_M2.Text = ""
        TbColorReplaceOut_M3.Text = ""
        TbColorReplaceOut_M4.Text = ""
        TbColorReplaceOut_Y1.Text = ""
        TbColorReplaceOut_Y2.Text = ""
        TbColorReplaceOut_Y3.Text = ""
        TbColorReplaceOut_Y4.Text = ""
        TbColorReplace_B1.Text = ""
        TbColorReplace_B2.Text = ""
        TbColorReplace_B3.Text = ""
        TbColorReplace_B4.Text = ""
        TbColorReplace_G1.Text = ""
        TbColorReplace_G2.Text = ""
        TbColorReplace_G3.Text = ""
        TbColorReplace_G4.Text = ""
        TbColorReplace_R1.Text = ""
        TbColorReplace_R2.Text = ""
        TbColorReplace_R3.Text = ""
        TbColorReplace_R4.Text = ""
        'PARAMETROS DE SUBLIMACAO
        TbParSubObs.Text = ""
        TbParSubPressao.Text = ""
        TbParSubTemperatura.Text = ""
        TbParSubVelocidade.Text = ""
        CbParSubMaquina.SelectedIndex = -1
        'CONSUMO/SIMULADOR DE IMPRESSAO
        TbConsSimLarguraImp.Text = ""
        TbConsSimCapEmbBlack.Text = ""
        TbConsSimCapEmbCyan.Text = ""
        TbConsSimCapEmbMagenta.Text = ""
        TbConsSimCapEmbYellow.Text = ""
        TbConsSimQtdEmbBlack.Text = ""
        TbConsSimQtdEmbCyan.Text = ""
        TbConsSimQtdEmbMagenta.Text = ""
        TbConsSimQtdEmbYellow.Text = ""
        TbConsSimQtdEnc.Text = ""
        TbConsCustoConsTotal.Text = ""
        TbConsCustoConsPapelProt.Text = ""
        TbConsCustoConsPapelImp.Text = ""
        TbConsCustoConsTinta.Text = ""
        TbConsTintaTotal.Text = ""
        TbConsTintaBlack.Text = ""
        TbConsTintaCyan.Text = ""
        TbConsTintaMagenta.Text = ""
        TbConsTintaYellow.Text = ""

        CbParSubMaquina.SelectedIndex = -1
        CbParImpMaquina.SelectedIndex = -1
        ' The certification combo is cleared through Text rather than SelectedIndex; its items
        ' stay loaded.
        CbInfoCertificacao.Text = ""
    End Sub

    ''' <summary>
    ''' Header text boxes are emptied and four combos have their items removed, not just deselected,
    ''' so those lists stay empty until something adds items to them again.
    ''' </summary>
    Public Sub LimpaDadosCabecalho()
        TbDesCadernoEncargos.Text = ""
        TbDesGrupoRegras.Text = ""
        TbDesTargetIdade.Text = ""
        TbDesMarca.Text = ""
        CbDesAnoFiltro.Items.Clear()

        TbDesRefCliente.Text = ""
        TbRespCliente.Text = ""
        CbCodDesenho.Items.Clear()

        CbNomeCliente.Items.Clear()
        CbCodCliente.Items.Clear()
    End Sub

#End Region

#Region "CARREGAR COMBOS"

    ''' <summary>
    ''' Fills the sublimation machine combo: clears it, opens a connection, reads every result set
    ''' of the query (the outer loop advances with NextResult, and a single SELECT yields one set)
    ''' and adds one description per row. An error anywhere in the outer Try is swallowed, leaving
    ''' the combo empty or partly filled.
    ''' </summary>
    Private Sub CarregaComboMaquinaSublimacao()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParSubMaquina.Items.Clear()
        Try
            cn.Open()
            ' Reads T07_Maquinas rows whose intTipoMaquina is 6; CarregaComboMaquina reads the
            ' same table with 5. Ordering by intId makes item positions follow ascending id.
            sql = "select intid, StrCodMaquina,StrDescricao from T07_Maquinas where intTipoMaquina=6 order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            ' A null description makes CStr throw, so the row keeps the empty
                            ' default text.
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        ' The item is added even when the per-row read failed, so each row yields
                        ' exactly one combo entry and the entry order matches the row order.
                        CbParSubMaquina.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception
        End Try
        ' Runs after the Try, so the connection is closed whether the query succeeded or not;
        ' Close on a connection that never opened does nothing.
        cn.Close()
    End Sub

    ''' <summary>
    ''' Same loading pattern as CarregaComboMaquinaSublimacao, but for the print machine combo.
    ''' </summary>
    Private Sub CarregaComboMaquina()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpMaquina.Items.Clear()
        Try
            cn.Open()
            ' Differs from the sublimation query only in the intTipoMaquina filter value.
            sql = "select intid, StrCodMaquina,StrDescricao from T07_Maquinas where intTipoMaquina=5 order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpMaquina.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Loads t22_Consumiveis rows whose strTipo is 'Tinta' into the ink combo, one description per
    ''' row in intId order.
    ''' </summary>
    Private Sub CarregaComboTinta()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpTinta.Items.Clear()
        Try
            cn.Open()
            ' The strTipo literal must match the stored text exactly, or the combo stays empty
            ' without any error.
            sql = "select intid, strdescricao from t22_Consumiveis where strTipo='Tinta' order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpTinta.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub


    ''' <summary>
    ''' Loads print paper consumables, filtered by strTipo on the same table as the ink combo.
    ''' </summary>
    Private Sub CarregaComboPapelImpressao()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpPapelImpressao.Items.Clear()
        Try
            cn.Open()
            sql = "select intid, strdescricao from t22_Consumiveis where strTipo='Papel Impressao' order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpPapelImpressao.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Loads protection paper consumables from the same table.
    ''' </summary>
    Private Sub CarregaComboPapelProtecao()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpPapelProtecao.Items.Clear()
        Try
            cn.Open()
            ' The filter includes accented characters, so the stored strTipo must have the same
            ' spelling and accents to match.
            sql = "select intid, strdescricao from t22_Consumiveis where strTipo='Papel Proteção' order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpPapelProtecao.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Loads every row of t23_perfil into the profile combo, whose Text CalculaPerfil uses as the
    ''' first part of the designation.
    ''' </summary>
    Private Sub CarregaComboPerfil()
        'COMBO PERFIL
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpPerfil.Items.Clear()
        Try
            cn.Open()
            sql = "select intId, strdescricao from t23_perfil order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpPerfil.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()
    End Sub

    ''' <summary>
    ''' Loads every row of t24_qualidade into the quality combo, the second part of the profile
    ''' designation.
    ''' </summary>
    Private Sub CarregaComboQualidade()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpQualidade.Items.Clear()
        Try
            cn.Open()
            sql = "select intId, strdescricao from t24_qualidade order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpQualidade.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()

    End Sub

    ''' <summary>
    ''' Loads every row of T27_TiposCertificacao into the certification combo that LimpaDadosDetalhe
    ''' clears through its Text.
    ''' </summary>
    Private Sub CarregaComboTiposCertificacao()
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbInfoCertificacao.Items.Clear()
        Try
            cn.Open()
            sql = "select intId, strdescricao from T27_TiposCertificacao order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbInfoCertificacao.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        cn.Close()

    End Sub

    ''' <summary>
    ''' Loads every row of t25_TiposMPass into the multipass combo, the third part of the profile
    ''' designation.
    ''' </summary>
    Private Sub CarregaComboMultiPass()
        'COMBO MULTIPASS
        Dim cn As New SqlConnection
        cn.ConnectionString = conexao
        Dim cmd As SqlCommand
        Dim sql As String
        Dim dr As SqlDataReader
        CbParImpMultiPass.Items.Clear()
        Try
            cn.Open()
            sql = "select intId, strdescricao from t25_TiposMPass order by intId"
            cmd = New SqlCommand(sql, cn)
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    Do While dr.Read()
                        Dim strDescricao As String = ""
                        Try
                            strDescricao = CStr(dr.Item("strdescricao"))
                            Dim Id As Integer = Convert.ToInt32(dr.Item("intId"))
                        Catch ex As Exception
                        End Try
                        CbParImpMultiPass.Items.Add(strDescricao)
                    Loop
                Loop While dr.NextResult()
                dr.Close()
            End If
        Catch ex As Exception

        End Try
        ' Closes the connection even when the query failed, as in the other loaders.
        cn.Close()
    End Sub


#End Region

End Class
