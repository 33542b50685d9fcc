Partial Class FormRst0Principal
    Inherits System.Windows.Forms.Form

    Friend WithEvents Tbl_Mapas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Art_Artigos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Art_Pecas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Art_TipoPeca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Art_Status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Art_Tamanho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Equip_Maquinas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Equip_Reguas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_EditarEtiquetas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mov_Rec_Ent_MatPrima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Rec_Ent_PecasCliente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Prod_PreparaMaq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Prod_IniEstampagem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Prod_EntEstufa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Prod_SaidaEstufa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mov_Prod_LibertaMaq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Botao_Entradas_Cli As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Botao_Prod_EntEstufa As System.Windows.Forms.ToolStripButton
    Friend WithEvents Botao_Prod_SaidaEstufa As System.Windows.Forms.ToolStripButton
    Friend WithEvents Botao_Cons_ConsultasStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tbl_Amo_Formulas As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditarGruposPerfisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiposDeAlteraçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiposDeComponentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tbl_Desenhos As ToolStripMenuItem
    Friend WithEvents VersõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CriarDesenhosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GerirDesenhosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AtribuirQuadroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CriarQuadrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AtribuirQuadrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TintaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AmostrasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualidadeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AvaliarVersõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManutençãoDeStockToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EtiquetagemMPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EtiquetarProdutosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManutençãoEtiquetasToolStripMenuItem As ToolStripMenuItem
End Class
