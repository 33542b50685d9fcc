Partial Class FormMapas

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcMapa = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvMapa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pnlButtons = New DevExpress.XtraEditors.PanelControl()
        Me.btnAtualizar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpCriarMapa = New DevExpress.XtraBars.Docking.DockPanel()
        Me.dp_cpCriarMapa = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.txtNomeMapa = New DevExpress.XtraEditors.TextEdit()
        Me.lblNomeMapa = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnCriar = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glueViews = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevViews = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblFamilia = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblView = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnExportar = New DevExpress.XtraEditors.SimpleButton()
        Me.tlMapas = New DevExpress.XtraTreeList.TreeList()
        Me.gbCaminhoMapa = New DevExpress.XtraEditors.GroupControl()
        Me.btnGravar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkMostrarTodos = New DevExpress.XtraEditors.CheckEdit()
        Me.gcFiltros = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvFiltros = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lcFiltros = New DevExpress.XtraLayout.LayoutControl()
        Me.lcgFiltros1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.gcFiltros1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnAplicarFiltros = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glueColunaData = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevColunaData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtpDataFim = New DevExpress.XtraEditors.DateEdit()
        Me.dtpDataInicio = New DevExpress.XtraEditors.DateEdit()
        Me.lblDataInicio = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblDataFim = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblColunaData = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcColunasIdentificadoras = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvColunasIdentificadoras = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcPerfis = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvPerfis = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtIdMapa = New DevExpress.XtraEditors.TextEdit()
        Me.lblIdMapa = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridLookUpEdit1 = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblView1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.bwGridMapa = New System.ComponentModel.BackgroundWorker()
        Me.bwTreeMapas = New System.ComponentModel.BackgroundWorker()
        Me.bwGridColunasIdent = New System.ComponentModel.BackgroundWorker()
        Me.bwGridFiltros = New System.ComponentModel.BackgroundWorker()
        Me.bwGridPermissoes = New System.ComponentModel.BackgroundWorker()
        Me.bwFiltros = New System.ComponentModel.BackgroundWorker()
        Me.ppGridMapas = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ppTreeMapas = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ppFiltros = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabPermissoes = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpPermissoesLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tnpPermissoes = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProgressPanel3 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabGridFiltros = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpGridFiltrosLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tnpGridFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProgressPanel2 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabColunasIdentificadoras = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpColunasIdentLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tnpColunasIdent = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.bwFiltros2 = New System.ComponentModel.BackgroundWorker()
        Me.tabFiltros = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.gbFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.hideContainerLeft = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.tnpFiltrosLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainerControl1)
        '
        'gcMapa
        '
        Me.gcMapa.Name = "gcMapa"
        Me.gcMapa.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcMapa)
        '
        'gc_gvMapa
        '
        Me.gc_gvMapa.Name = "gc_gvMapa"
        Me.gc_gvMapa.GridControl = Me.gcMapa
        Me.gcMapa.MainView = Me.gc_gvMapa
        '
        'pnlButtons
        '
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.pnlButtons)
        '
        'btnAtualizar
        '
        Me.btnAtualizar.Name = "btnAtualizar"
        Me.btnAtualizar.Text = "Atualizar"
        Me.btnAtualizar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnAtualizar)
        '
        'btnSair
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnSair)
        '
        'DockManager1
        '
        '
        'dpCriarMapa
        '
        Me.dpCriarMapa.Name = "dpCriarMapa"
        Me.dpCriarMapa.Size = New System.Drawing.Size(300, 400)
        Me.dpCriarMapa.Dock = System.Windows.Forms.DockStyle.Left
        Me.Controls.Add(Me.dpCriarMapa)
        '
        'dp_cpCriarMapa
        '
        Me.dp_cpCriarMapa.Name = "dp_cpCriarMapa"
        Me.dp_cpCriarMapa.Size = New System.Drawing.Size(420, 260)
        Me.dpCriarMapa.Controls.Add(Me.dp_cpCriarMapa)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.LayoutControl1)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        '
        'txtNomeMapa
        '
        Me.txtNomeMapa.Name = "txtNomeMapa"
        Me.txtNomeMapa.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtNomeMapa)
        '
        'lblNomeMapa
        '
        Me.lblNomeMapa.Name = "lblNomeMapa"
        '
        'btnCriar
        '
        Me.btnCriar.Name = "btnCriar"
        Me.btnCriar.Text = "Criar"
        Me.btnCriar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCriar)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        '
        'glueViews
        '
        Me.glueViews.Name = "glueViews"
        Me.glueViews.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueViews)
        '
        'gluevViews
        '
        Me.gluevViews.Name = "gluevViews"
        Me.glueViews.Properties.View = Me.gluevViews
        '
        'glueFamilia
        '
        Me.glueFamilia.Name = "glueFamilia"
        Me.glueFamilia.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueFamilia)
        '
        'gluevFamilia
        '
        Me.gluevFamilia.Name = "gluevFamilia"
        Me.glueFamilia.Properties.View = Me.gluevFamilia
        '
        'lblFamilia
        '
        Me.lblFamilia.Name = "lblFamilia"
        '
        'lblView
        '
        Me.lblView.Name = "lblView"
        '
        'btnExportar
        '
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnExportar)
        '
        'tlMapas
        '
        Me.tlMapas.Name = "tlMapas"
        Me.tlMapas.Size = New System.Drawing.Size(320, 400)
        PainelEcra.Controls.Add(Me.tlMapas)
        '
        'gbCaminhoMapa
        '
        Me.gbCaminhoMapa.Name = "gbCaminhoMapa"
        Me.gbCaminhoMapa.Text = "Caminho Mapa"
        Me.gbCaminhoMapa.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.gbCaminhoMapa)
        '
        'btnGravar
        '
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Text = "Gravar"
        Me.btnGravar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnGravar)
        '
        'chkMostrarTodos
        '
        Me.chkMostrarTodos.Name = "chkMostrarTodos"
        Me.chkMostrarTodos.Text = "Mostrar Todos"
        Me.chkMostrarTodos.AutoSize = True
        PainelEcra.Controls.Add(Me.chkMostrarTodos)
        '
        'gcFiltros
        '
        Me.gcFiltros.Name = "gcFiltros"
        Me.gcFiltros.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcFiltros)
        '
        'gc_gvFiltros
        '
        Me.gc_gvFiltros.Name = "gc_gvFiltros"
        Me.gc_gvFiltros.GridControl = Me.gcFiltros
        Me.gcFiltros.MainView = Me.gc_gvFiltros
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainerControl2)
        '
        'lcFiltros
        '
        Me.lcFiltros.Name = "lcFiltros"
        Me.lcFiltros.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.lcFiltros)
        '
        'lcgFiltros1
        '
        Me.lcgFiltros1.Name = "lcgFiltros1"
        '
        'gcFiltros1
        '
        Me.gcFiltros1.Name = "gcFiltros1"
        Me.gcFiltros1.Text = "gc Filtros 1"
        Me.gcFiltros1.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.gcFiltros1)
        '
        'btnAplicarFiltros
        '
        Me.btnAplicarFiltros.Name = "btnAplicarFiltros"
        Me.btnAplicarFiltros.Text = "Aplicar Filtros"
        Me.btnAplicarFiltros.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnAplicarFiltros)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        '
        'glueColunaData
        '
        Me.glueColunaData.Name = "glueColunaData"
        Me.glueColunaData.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueColunaData)
        '
        'gluevColunaData
        '
        Me.gluevColunaData.Name = "gluevColunaData"
        Me.glueColunaData.Properties.View = Me.gluevColunaData
        '
        'dtpDataFim
        '
        Me.dtpDataFim.Name = "dtpDataFim"
        Me.dtpDataFim.Size = New System.Drawing.Size(160, 22)
        PainelEcra.Controls.Add(Me.dtpDataFim)
        '
        'dtpDataInicio
        '
        Me.dtpDataInicio.Name = "dtpDataInicio"
        Me.dtpDataInicio.Size = New System.Drawing.Size(160, 22)
        PainelEcra.Controls.Add(Me.dtpDataInicio)
        '
        'lblDataInicio
        '
        Me.lblDataInicio.Name = "lblDataInicio"
        '
        'lblDataFim
        '
        Me.lblDataFim.Name = "lblDataFim"
        '
        'lblColunaData
        '
        Me.lblColunaData.Name = "lblColunaData"
        '
        'gcColunasIdentificadoras
        '
        Me.gcColunasIdentificadoras.Name = "gcColunasIdentificadoras"
        Me.gcColunasIdentificadoras.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcColunasIdentificadoras)
        '
        'gc_gvColunasIdentificadoras
        '
        Me.gc_gvColunasIdentificadoras.Name = "gc_gvColunasIdentificadoras"
        Me.gc_gvColunasIdentificadoras.GridControl = Me.gcColunasIdentificadoras
        Me.gcColunasIdentificadoras.MainView = Me.gc_gvColunasIdentificadoras
        '
        'gcPerfis
        '
        Me.gcPerfis.Name = "gcPerfis"
        Me.gcPerfis.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcPerfis)
        '
        'gc_gvPerfis
        '
        Me.gc_gvPerfis.Name = "gc_gvPerfis"
        Me.gc_gvPerfis.GridControl = Me.gcPerfis
        Me.gcPerfis.MainView = Me.gc_gvPerfis
        '
        'txtIdMapa
        '
        Me.txtIdMapa.Name = "txtIdMapa"
        Me.txtIdMapa.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtIdMapa)
        '
        'lblIdMapa
        '
        Me.lblIdMapa.Name = "lblIdMapa"
        '
        'GridLookUpEdit1
        '
        Me.GridLookUpEdit1.Name = "GridLookUpEdit1"
        Me.GridLookUpEdit1.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.GridLookUpEdit1)
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        Me.GridView1.GridControl = Me.gcPerfis
        '
        'lblView1
        '
        Me.lblView1.Name = "lblView1"
        '
        'bwGridMapa
        '
        '
        'bwTreeMapas
        '
        '
        'bwGridColunasIdent
        '
        '
        'bwGridFiltros
        '
        '
        'bwGridPermissoes
        '
        '
        'bwFiltros
        '
        '
        'ppGridMapas
        '
        Me.ppGridMapas.Name = "ppGridMapas"
        Me.ppGridMapas.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ppGridMapas)
        '
        'ppTreeMapas
        '
        Me.ppTreeMapas.Name = "ppTreeMapas"
        Me.ppTreeMapas.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ppTreeMapas)
        '
        'ppFiltros
        '
        Me.ppFiltros.Name = "ppFiltros"
        Me.ppFiltros.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ppFiltros)
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Name = "ProgressPanel1"
        Me.ProgressPanel1.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ProgressPanel1)
        '
        'tabPermissoes
        '
        Me.tabPermissoes.Name = "tabPermissoes"
        '
        'tnpPermissoesLoading
        '
        Me.tnpPermissoesLoading.Name = "tnpPermissoesLoading"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        '
        'tnpPermissoes
        '
        Me.tnpPermissoes.Name = "tnpPermissoes"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        '
        'ProgressPanel3
        '
        Me.ProgressPanel3.Name = "ProgressPanel3"
        Me.ProgressPanel3.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ProgressPanel3)
        '
        'tabGridFiltros
        '
        Me.tabGridFiltros.Name = "tabGridFiltros"
        '
        'tnpGridFiltrosLoading
        '
        Me.tnpGridFiltrosLoading.Name = "tnpGridFiltrosLoading"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        '
        'tnpGridFiltros
        '
        Me.tnpGridFiltros.Name = "tnpGridFiltros"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        '
        'ProgressPanel2
        '
        Me.ProgressPanel2.Name = "ProgressPanel2"
        Me.ProgressPanel2.Size = New System.Drawing.Size(200, 60)
        PainelEcra.Controls.Add(Me.ProgressPanel2)
        '
        'tabColunasIdentificadoras
        '
        Me.tabColunasIdentificadoras.Name = "tabColunasIdentificadoras"
        '
        'tnpColunasIdentLoading
        '
        Me.tnpColunasIdentLoading.Name = "tnpColunasIdentLoading"
        '
        'tnpColunasIdent
        '
        Me.tnpColunasIdent.Name = "tnpColunasIdent"
        '
        'bwFiltros2
        '
        '
        'tabFiltros
        '
        Me.tabFiltros.Name = "tabFiltros"
        '
        'tnpFiltros
        '
        Me.tnpFiltros.Name = "tnpFiltros"
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        '
        'gbFiltros
        '
        Me.gbFiltros.Name = "gbFiltros"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        '
        'hideContainerLeft
        '
        Me.hideContainerLeft.Name = "hideContainerLeft"
        PainelEcra.Controls.Add(Me.hideContainerLeft)
        '
        'tnpFiltrosLoading
        '
        Me.tnpFiltrosLoading.Name = "tnpFiltrosLoading"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormMapas
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormMapas"
        Me.Text = "Mapas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
