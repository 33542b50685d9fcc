' Imports supplier purchase lines from an Excel file, working from supplier, import profile and
' the lookup lists loaded when the form opens. Picking a supplier loads its import profiles, and a
' chosen profile is required before a file can be read. The first worksheet's used range is copied
' into dgvFicheiro, and the profile's fields give the column headers by their order. Validations
' then turns known header texts into the shared file_* column indices, where -1 means absent. It
' checks each barcode against the database and each unit of measure against the ERP. It then opens
' either the articles panel, for barcodes with no match, or the document panel.
Imports BeTrace
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports Eticadata.ERP

Partial Public Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every selection is reset before the lookup combos are filled. Both dates default to today
    ''' with the time part removed.
    ''' </summary>
    Private Sub FormCmpImportCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        selected_fornecedor = Nothing
        selected_documento = Nothing
        selected_perfil = Nothing
        selected_familia = Nothing
        selected_categoria = Nothing
        selected_taxaIVA = Nothing
        selected_medida = Nothing
        selected_seccao = Nothing
        selected_exercicio = Nothing
        selected_armazem = Nothing

        CarregaFornecedores()
        CarregaTiposDocumento()
        CarregaFamilias()
        CarregaCategorias()
        CarregaMedidas()
        CarregaIVA()
        CarregaExercicios()
        CarregaSeccoes()
        CarregaArmazens()

        dtpDataDoc.Value = DateTime.Now.Date
        dtpDataLancamento.Value = DateTime.Now.Date

    End Sub

#Region "Fornecedores"

    ''' <summary>
    ''' Profiles belong to a supplier, so clearing the suppliers also clears the profile list and
    ''' the selected profile.
    ''' </summary>
    Private Sub LimpaFornecedores()
        cbFornecedores.Items.Clear()
        cbFornecedores.Text = ""
        Fornecedores.Clear()
        selected_fornecedor = Nothing

        LimpaPerfis()
    End Sub

    ''' <summary>
    ''' Carrega os fornecedores num objeto List, e insere-os na combobox "cbFornecedores" 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CarregaFornecedores()

        cbFornecedores.Items.Clear()

        Dim qFornecedores As New Class_CmpFornecedores

        ' The full objects are kept in Fornecedores because the combo holds only names.
        ' ValidaFornecedor uses this list to turn the combo text back into a supplier.
        Fornecedores = qFornecedores.GetFornecedores

        For Each Fornecedor In Fornecedores
            cbFornecedores.Items.Add(Fornecedor.nomeFornecedor)
        Next

    End Sub

    ''' <summary>
    ''' Both the index change and leaving the combo run the same check, so text typed by hand is
    ''' validated as well as a pick from the list.
    ''' </summary>
    Private Sub cbFornecedores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFornecedores.SelectedIndexChanged
        ValidaFornecedor()
    End Sub

    Private Sub cbFornecedores_Leave(sender As Object, e As EventArgs) Handles cbFornecedores.Leave
        ValidaFornecedor()
    End Sub

    ''' <summary>
    ''' Selects the first supplier whose name equals the combo text exactly. Unmatched text is wiped
    ''' and the profiles are cleared. A match reloads the profiles only when the supplier code
    ''' differs from the previous selection, so re-picking the same supplier keeps the chosen
    ''' profile.
    ''' </summary>
    Private Sub ValidaFornecedor()

        Dim found As Boolean = False

        Dim lastFornecedor As New Class_CmpFornecedores

        ' The previous selection is kept only so it can be compared with the new one below.
        lastFornecedor = selected_fornecedor

        For Each Fornecedor In Fornecedores
            If cbFornecedores.Text = Fornecedor.nomeFornecedor Then
                selected_fornecedor = Fornecedor
                found = True
                Exit For
            End If
        Next

        If found = True Then

            Dim flgCarregaPerfil As Boolean = False

            If lastFornecedor Is Nothing Then
                flgCarregaPerfil = True
            Else
                ' For example, moving from supplier code A to B reloads the profiles, while
                ' choosing A again leaves cbPerfis and selected_perfil as they were.
                If lastFornecedor.codFornecedor <> selected_fornecedor.codFornecedor Then
                    flgCarregaPerfil = True
                End If
            End If

            If flgCarregaPerfil = True Then
                LimpaPerfis()
                CarregaPerfis(selected_fornecedor.codFornecedor)
            End If

        Else
            cbFornecedores.Text = ""
            selected_fornecedor = Nothing
            LimpaPerfis()
        End If

    End Sub

#End Region

#Region "Perfis"

    Private Sub LimpaPerfis()
        cbPerfis.Items.Clear()
        cbPerfis.Text = ""
        Perfis.Clear()
        selected_perfil = Nothing
    End Sub

    ''' <summary>
    ''' Perfis keeps every profile returned for the supplier, but the combo lists only those not
    ''' marked inactive.
    ''' </summary>
    Private Sub CarregaPerfis(ByVal codFornecedor As String)

        cbPerfis.Items.Clear()

        Dim qPerfis As New Class_CmpPerfisImportacao

        Perfis = qPerfis.GetPerfisFornecedor(codFornecedor)

        For Each Perfil In Perfis
            If Perfil.Inativo = False Then
                cbPerfis.Items.Add(Perfil.NomePerfil)
            End If
        Next

    End Sub

    ''' <summary>
    ''' selected_perfil is set only here, when focus leaves the combo, by an exact name match
    ''' against Perfis. Text that matches nothing clears both the text and the selection.
    ''' </summary>
    Private Sub cbPerfis_Leave(sender As Object, e As EventArgs) Handles cbPerfis.Leave

        Dim found As Boolean = False

        For Each Perfil In Perfis
            If cbPerfis.Text = Perfil.NomePerfil Then
                selected_perfil = Perfil
                found = True
                Exit For
            End If
        Next

        If found = False Then
            cbPerfis.Text = ""
            selected_perfil = Nothing
        End If

    End Sub

    ''' <summary>
    ''' A profile must be chosen first because its fields supply the column names and the articles
    ''' grid layout.
    ''' </summary>
    Private Sub btnCarregaFicheiro_Click(sender As Object, e As EventArgs) Handles btnCarregaFicheiro.Click

        If selected_perfil Is Nothing Then
            MsgBox("Perfil não selecionado. Impossivel carregar documento.")
        Else
            'Faz tudo
            LimpaArtigos()
            PreencheGrelhaFicheiro()
        End If

    End Sub

#End Region

#Region "Ficheiro"

    ''' <summary>
    ''' Rebuilds the file grid's columns from the profile's fields. Each field name goes into
    ''' campos(0, intOrdem - 1), so the 1-based order becomes a 0-based slot. The caller must
    ''' already have sized campos and countColunas from the file. An order beyond the array's bound
    ''' throws, and the Catch shows the message and stops reading.
    ''' </summary>
    Private Sub CarregaGrelhaFicheiro()

        dgvFicheiro.Columns.Clear()

        Dim cnn As New SqlConnection(conecçao)
        Dim cmd As New SqlCommand
        Dim rd As SqlDataReader

        Try

            cnn.Open()

            cmd.Connection = cnn

            cmd.CommandText = "SELECT strNomeCampo, intOrdem FROM View_Perfil_Campos WHERE strGuidPerfil = @guidPerfil ORDER BY intOrdem"
            cmd.Parameters.AddWithValue("@guidPerfil", Convert.ToString(selected_perfil.GuidPerfil))

            rd = cmd.ExecuteReader()

            ' The outer loop walks every result set the reader returns, and the inner loop walks
            ' every row within each set.
            Do

                While rd.Read

                    campos(0, rd("intOrdem") - 1) = CStr(rd("strNomeCampo"))

                End While

            Loop While rd.NextResult

            rd.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            cnn.Close()
            rd = Nothing
            cmd = Nothing
            cnn = Nothing
        End Try

        ' Columns with no profile field get their 1-based position as header. With 5 columns and
        ' fields at orders 1 and 3, the headers read: field 1, "2", field 3, "4", "5".
        For i As Integer = 0 To countColunas - 1
            Dim colName As String = String.Empty

            If campos(0, i) Is Nothing Then
                colName = CStr(i + 1)
            Else
                colName = campos(0, i)
            End If

            ' The column name is its 0-based index as text, and the header is the field name.
            ' Validations finds columns by this header text.
            dgvFicheiro.Columns.Add(CStr(i), colName)

        Next

    End Sub

    Private Sub LimpaFicheiro()

        dgvFicheiro.Columns.Clear()
        dgvFicheiro.Rows.Clear()
        LimpaIndexFicheiro()
        LimpaArtigos()

    End Sub

    ''' <summary>
    ''' -1 marks each file column as not found until Validations maps the headers. The articles
    ''' panel is locked until unknown articles exist.
    ''' </summary>
    Private Sub LimpaIndexFicheiro()
        file_reffornecedor = -1
        file_barcode = -1
        file_desc = -1
        file_qtd = -1
        file_preco = -1
        file_iva = -1
        file_medida = -1
        file_desconto1 = -1
        file_desconto2 = -1
        file_desconto3 = -1
        file_total = -1
        file_PVP = -1
        pnlArtigos.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens an Excel file, copies its first sheet into dgvFicheiro, then validates. If the dialog
    ''' is cancelled, FileName is empty and nothing is loaded or reset. Validations still runs
    ''' against whatever the grid already holds.
    ''' </summary>
    Private Sub PreencheGrelhaFicheiro()

        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.ShowDialog()

        If openFileDialog1.FileName <> "" Then

            LimpaIndexFicheiro()
            LimpaIndexArtigo()
            CarregaGrelhaDocumento()

            Dim pathToOpen As String = openFileDialog1.FileName

            Dim resultArray As Object(,)

            Dim excelObj As New Excel.Application
            Dim excelwb As Excel.Workbook
            Dim excelws As Excel.Worksheet
            Dim excelUsedRng As Excel.Range

            excelwb = excelObj.Workbooks.Open(pathToOpen)
            excelws = excelwb.Sheets(1)

            excelUsedRng = excelws.UsedRange
            ' The used range comes back as a 1-based two-dimensional array, with rows in dimension
            ' 0 and columns in dimension 1. GetUpperBound therefore gives the row and column
            ' counts directly.
            resultArray = excelUsedRng.Value(Excel.XlRangeValueDataType.xlRangeValueDefault)

            If Not resultArray Is Nothing Then
                Dim numLinhas As Integer = resultArray.GetUpperBound(0)
                countColunas = resultArray.GetUpperBound(1)

                ' campos must be sized before CarregaGrelhaFicheiro writes into it. Its second
                ' bound allows up to countColunas + 1 profile orders.
                ReDim campos(0 To 1, 0 To countColunas)

                CarregaGrelhaFicheiro()

                ' Array cell (i, j) goes to grid cell (j - 1, i - 1), so Excel's (1,1) lands in
                ' column 0, row 0. Every sheet row, including any header row, becomes a data row.
                For i_row = 1 To numLinhas

                    dgvFicheiro.Rows.Add()

                    For j_col = 1 To countColunas
                        dgvFicheiro.Item(j_col - 1, i_row - 1).Value = resultArray(i_row, j_col)
                    Next j_col
                Next i_row

            End If

            ' Only the workbook is closed here. The references are then dropped.
            excelwb.Close()

            excelwb = Nothing
            excelObj = Nothing
        End If

        openFileDialog1 = Nothing

        Validations()

    End Sub

    ''' <summary>
    ''' Maps the recognised header texts to the file_* indices. A barcode column is required. Each
    ''' row's barcode is looked up separately, and the distinct units of measure are collected.
    ''' Missing units are sent to EscolheMedidas. Rows whose barcode has no match fill the articles
    ''' grid. When every barcode matches, the document panel is enabled instead.
    ''' </summary>
    Private Sub Validations()

        For Each col As DataGridViewColumn In dgvFicheiro.Columns
            If col.HeaderText = "Código Barras" Then file_barcode = col.Index
            If col.HeaderText = "Descrição" Then file_desc = col.Index
            If col.HeaderText = "Referência Fornecedor" Then file_reffornecedor = col.Index
            If col.HeaderText = "IVA" Then file_iva = col.Index
            If col.HeaderText = "Unidade Medida" Then file_medida = col.Index
            If col.HeaderText = "Preço Venda" Then file_PVP = col.Index
            If col.HeaderText = "Quantidade" Then file_qtd = col.Index
            If col.HeaderText = "Preço Unitário" Then file_preco = col.Index
            If col.HeaderText = "Desconto 1" Then file_desconto1 = col.Index
            If col.HeaderText = "Desconto 2" Then file_desconto2 = col.Index
            If col.HeaderText = "Desconto 3" Then file_desconto3 = col.Index
        Next

        If file_barcode = -1 Then
            MsgBox("Coluna Código Barras não encontrada. Impossivel validar artigos.")
            Exit Sub
        End If

        Dim artigosNotFound, artigosMedidaFound As List(Of String)
        artigosNotFound = New List(Of String)
        artigosMedidaFound = New List(Of String)

        For Each ln_artigo As DataGridViewRow In dgvFicheiro.Rows
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand
            Dim rd As SqlDataReader

            Try

                conn.Open()

                cmd.Connection = conn

                cmd.CommandText = "SELECT strCodigoArtigo FROM View_CodigosBarras WHERE strCodBarras = @codBarras OR strCodBarrasAlternativo = @codBarras"
                ' An empty cell converts to an empty string, which is looked up like any other
                ' code against both the main and alternative barcode.
                cmd.Parameters.AddWithValue("@codBarras", Convert.ToString(ln_artigo.Cells(file_barcode).Value))

                rd = cmd.ExecuteReader()

                ' A row counts as not found only when the query succeeds with no match. If the
                ' query throws, the empty Catch swallows the error and the row is left out of the
                ' list.
                If rd.HasRows = False Then artigosNotFound.Add(ln_artigo.Cells(file_barcode).Value)

            Catch ex As Exception

            Finally
                conn.Close()
                rd = Nothing
                cmd = Nothing
                conn = Nothing
            End Try

            'CÓDIGO DE LEITURA IDENTIFICADOR

            If file_medida > -1 Then
                ' Builds a list of distinct units in first-seen order. For example, rows with UN,
                ' KG, UN give [UN, KG].
                If artigosMedidaFound.Count > 0 Then
                    Dim found As Boolean = False
                    For Each artigo As String In artigosMedidaFound
                        If artigo = ln_artigo.Cells(file_medida).Value Then
                            found = True
                            Exit For
                        End If
                    Next
                    If found = False Then artigosMedidaFound.Add(ln_artigo.Cells(file_medida).Value)
                Else
                    artigosMedidaFound.Add(ln_artigo.Cells(file_medida).Value)
                End If
            End If

        Next

        Dim medidasNotFound As New List(Of String)

        For Each medida In artigosMedidaFound
            ' A unit counts as missing in the ERP when Find returns an object still flagged as
            ' new.
            Dim item As Unidade = myEtiApp.Tabelas.Unidades.Find(medida)
            If item.IsNew Then medidasNotFound.Add(medida)
        Next


        If medidasNotFound.Count > 0 Then
            MsgBox("Medidas sem atribuição no Eticadata.")
            Call EscolheMedidas(medidasNotFound)
        End If

        ' Unknown articles must be handled in the articles panel first. Only when every barcode
        ' matched does the document panel open directly.
        If artigosNotFound.Count > 0 Then
            CarregaGrelhaArtigos()
            PreencheGrelhaArtigos(artigosNotFound)
            pnlArtigos.Enabled = True
        Else
            pnlDocumento.Enabled = True
        End If

    End Sub

#End Region

#Region "Artigos"

    ''' <summary>
    ''' Builds the articles grid from the profile's article-table fields. Each field's variable name
    ''' becomes the column name, and its field name becomes the header. Fixed columns are then
    ''' appended after them.
    ''' </summary>
    Private Sub CarregaGrelhaArtigos()

        dgvArtigos.Columns.Clear()
        dgvArtigos.Rows.Clear()
        LimpaIndexArtigo()

        'Carrega perfil

        Dim cnn As New SqlConnection(conecçao)
        Dim cmd As New SqlCommand
        Dim rd As SqlDataReader

        Try

            cnn.Open()

            cmd.Connection = cnn

            cmd.CommandText = "SELECT strNomeCampo, strNomeVariavel, intOrdem FROM View_Perfil_Campos WHERE strGuidPerfil = @guidPerfil AND strObjecto LIKE 'Tbl_Gce_Artigos%' ORDER BY intOrdem"
            cmd.Parameters.AddWithValue("@guidPerfil", Convert.ToString(selected_perfil.GuidPerfil))

            rd = cmd.ExecuteReader()

            Dim c As Integer = 0

            Do
                While rd.Read
                    ' camposArtigo stores field names in row 0 and variable names in row 1.
                    ' countColunasArtigo follows the number of rows read.
                    camposArtigo(0, c) = rd("strNomeCampo")
                    camposArtigo(1, c) = rd("strNomeVariavel")
                    c += 1
                    countColunasArtigo = c
                End While
            Loop While rd.NextResult

            rd.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            cnn.Close()
            rd = Nothing
            cmd = Nothing
            cnn = Nothing
        End Try

        ' The selection checkbox is added first, so it sits at index 0 and the profile columns
        ' start at 1.
        Dim chk As New DataGridViewCheckBoxColumn
        dgvArtigos.Columns.Add(chk)
        chk.HeaderText = "Selecionar"
        chk.Name = "chkSelect"

        Dim desc, medida, iva, preco As Boolean
        desc = False
        medida = False
        iva = False
        preco = False

        For i As Integer = 0 To countColunasArtigo - 1
            dgvArtigos.Columns.Add(camposArtigo(1, i), camposArtigo(0, i))
            If camposArtigo(0, i) = "Descrição" Then desc = True
            If camposArtigo(0, i) = "Unidade Medida" Then medida = True
            If camposArtigo(0, i) = "IVA" Then iva = True
            If camposArtigo(0, i) = "Preço Venda" Then preco = True
        Next

        dgvArtigos.Columns.Add("codArtigo", "Código Artigo")

        ' Description, unit and VAT columns are added only when the profile lacks them, so each
        ' header appears once. Familia and Categoria are always added, read-only. With profile
        ' fields "Código Barras" and "Descrição", the columns are: Selecionar, Código Barras,
        ' Descrição, Código Artigo, Familia, Categoria, Unidade Medida, IVA, Criar.
        If desc = False Then dgvArtigos.Columns.Add("desc", "Descrição")
        dgvArtigos.Columns.Add("familia", "Familia")
        dgvArtigos.Columns("familia").ReadOnly = True
        dgvArtigos.Columns.Add("categoria", "Categoria")
        dgvArtigos.Columns("categoria").ReadOnly = True

        If medida = False Then
            dgvArtigos.Columns.Add("medida", "Unidade Medida")
            dgvArtigos.Columns("medida").ReadOnly = True
        End If

        If iva = False Then
            dgvArtigos.Columns.Add("iva", "IVA")
            dgvArtigos.Columns("iva").ReadOnly = True
        End If

        ' The "IVA incluído" checkbox appears only when the profile includes a sale price column.
        If preco = True Then
            Dim chkIva As New DataGridViewCheckBoxColumn
            dgvArtigos.Columns.Add(chkIva)
            chkIva.HeaderText = "IVA incluído"
            chkIva.Name = "chkIva"
        End If

        Dim chkCriar As New DataGridViewCheckBoxColumn
        dgvArtigos.Columns.Add(chkCriar)
        chkCriar.HeaderText = "Criar"
        chkCriar.Name = "chkArtigo"

    End Sub

    ''' <summary>
    ''' Resets every art_* column index to -1, meaning not found in the articles grid.
    ''' </summary>
    Private Sub LimpaIndexArtigo()
        art_reffornecedor = -1
        art_barcode = -1
        art_desc = -1
        art_iva = -1
        art_medida = -1
        art_PVP = -1
    End Sub

    ''' <summary>
    ''' Rows are cleared before columns, and the art_* indices are reset to match the empty grid.
    ''' </summary>
    Private Sub LimpaArtigos()
        dgvArtigos.Rows.Clear()
        dgvArtigos.Columns.Clear()
        LimpaIndexArtigo()
    End Sub

#End Region

End Class
