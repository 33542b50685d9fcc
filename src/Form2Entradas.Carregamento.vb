' Fills the form's selection controls from SQL Server views, opening a new connection on
' `Class_RstGlobais.conexao` for each load. The loads form a cascade. The client and exercise
' combos feed `CarregaEncomendas`. The chosen order number feeds `CarregaBotoesArtigos`. The
' article code and order number feed `CarregaBotoesPecas`, and the article and piece codes feed
' the designs/sizes grid. Each loader clears its target first, then adds one item or button per
' row, and wires the button's Click to a matching `Responde...` handler that reads the code back
' from the button's Tag. Database and per-row errors are swallowed, so a failed load leaves an
' empty or partial list rather than raising.
Imports BETRACEDLL
Imports System.Data.SqlClient

Partial Public Class Form2Entradas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the client list in three places at once: the name combo, the code combo and a panel
    ''' of clickable client buttons.
    ''' </summary>
    Private Sub CarregaBotoesClientes()

        ' limpar clientes
        ComboBoxCodCliente.Items.Clear()
        ComboBoxNomeCliente.Items.Clear()
        FlowLayoutPanelClientes.Controls.Clear()

        ' The connection is created outside the Try, so the Finally below can always close it,
        ' even if Open fails.
        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            Dim strcodcliente As String = String.Empty
            Dim strnomecliente As String = String.Empty

            conn.Open()

            Dim cmd As New SqlClient.SqlCommand("select  StrNomeCliente, StrCodCliente from view_ClientesRecepcao ORDER BY StrNomeCliente", conn)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' The outer loop walks every result set the command returns. The inner loop reads the
            ' rows of each set.
            Do
                While dr.Read
                    ' A row whose code or name cannot be read as a String, for example a NULL, is
                    ' skipped without adding anything to either combo or the panel.
                    Try
                        strcodcliente = dr.Item("StrCodCliente")
                        strnomecliente = dr.Item("StrNomeCliente")

                        ' Name and code are added in the same row order, so index i of one combo
                        ' matches index i of the other.
                        ComboBoxNomeCliente.Items.Add(strnomecliente)
                        ComboBoxCodCliente.Items.Add(strcodcliente)

                        Dim btnNovo As New Button
                        ' The Tag carries the client code, which the shared click handler uses to
                        ' tell which button was pressed.
                        btnNovo.Tag = strcodcliente
                        btnNovo.Width = 200
                        btnNovo.Text = strcodcliente & vbCrLf & strnomecliente
                        btnNovo.BackColor = Color.LightCyan
                        btnNovo.Height = 60

                        'adicionar os botões à "FlowLayoutPanelClientes"
                        FlowLayoutPanelClientes.Controls.Add(btnNovo)

                        'criar um evento click para cada botão
                        AddHandler btnNovo.Click, AddressOf RespondeBotoesClientes
                    Catch ex As Exception
                    End Try

                End While
            Loop While dr.NextResult
            conn.Close()
            dr.Close()
        Catch ex As Exception

        Finally
            ' Any connection or query error ends up here silently, leaving whatever rows were
            ' already added.
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the exercise codes newest first, by descending code, then preselects the global
    ''' current exercise.
    ''' </summary>
    Private Sub CarregaExercicios()

        ComboBoxExercicio.Items.Clear()

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim strcodexercicio As String = String.Empty

        Try

            conn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT [strCodigo] from [View_ListaExercicios] ORDER BY [strCodigo] DESC", conn)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            Do
                While dr.Read
                    Try
                        strcodexercicio = dr.Item("strCodigo")
                        ComboBoxExercicio.Items.Add(strcodexercicio)
                    Catch ex As Exception
                    End Try
                End While
            Loop While dr.NextResult
            dr.Close()

        Catch ex As Exception
        Finally
            conn.Close()
        End Try

        ' This runs after the Try, so the global exercise is still assigned even when the query
        ' failed and the combo is empty.
        ComboBoxExercicio.SelectedItem = Class_RstGlobais.Exercicio

    End Sub

    ''' <summary>
    ''' Rebuilds the read-only grid of designs and sizes for the article and piece typed in the two
    ''' text boxes.
    ''' </summary>
    Private Sub CarregaListagemDesenhosTamanhos()

        ' Columns are removed and re-added on every call, which also discards any rows from a
        ' previous load.
        DataGridViewDesenhosTamanhos.Columns.Clear()

        'adicionar cabeçalho e respetivas colunas
        DataGridViewDesenhosTamanhos.Columns.Add("CodDesenho", "Código Desenho")
        DataGridViewDesenhosTamanhos.Columns.Add("Tam", "Tam")
        DataGridViewDesenhosTamanhos.Columns.Add("DescDesenho", "Descrição Desenho")
        DataGridViewDesenhosTamanhos.Columns.Add("Largura", "Largura")
        DataGridViewDesenhosTamanhos.Columns.Add("Altura", "Altura")

        DataGridViewDesenhosTamanhos.Columns("Tam").Width = 100
        DataGridViewDesenhosTamanhos.Columns("CodDesenho").Width = 150
        DataGridViewDesenhosTamanhos.Columns("DescDesenho").Width = 250
        DataGridViewDesenhosTamanhos.Columns("Largura").Width = 50
        DataGridViewDesenhosTamanhos.Columns("Altura").Width = 50


        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try

            conn.Open()

            Dim strtam As String = String.Empty
            Dim strdsg As String = String.Empty
            Dim strdesc As String = String.Empty
            Dim largura As Double
            Dim altura As Double

            ' The article must match exactly, while the piece is a prefix match. For example,
            ' piece "P1" matches sub-articles "P1", "P10" and "P1A", and an empty piece text
            ' matches every non-NULL sub-article. Any % or _ typed in the box acts as a LIKE
            ' wildcard.
            Dim cmd As New SqlClient.SqlCommand("select * from View_ListagemVariantes where StrCodArtigo = @artigo and StrCodSubArtigo Like @peca + '%' order by StrCodDesenho", conn)
            cmd.Parameters.AddWithValue("@artigo", TextBoxCodArtigo.Text)
            cmd.Parameters.AddWithValue("@peca", TextBoxCodPeca.Text)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' The read variables are reset at the start of each row. A column that fails to read,
            ' for example a NULL that cannot be converted, is shown as an empty or 0 value.
            While dr.Read

                strtam = String.Empty
                strdsg = String.Empty
                strdesc = String.Empty
                largura = 0
                altura = 0

                'lista os tamanhos
                Try
                    strtam = dr.Item("StrCodTamanho")

                Catch ex As Exception

                End Try

                'lista desenho
                Try
                    strdsg = dr.Item("StrCodDesenho")
                Catch ex As Exception

                End Try

                'lista descrição
                Try
                    strdesc = dr.Item("StrDescricaoDesenho")
                Catch ex As Exception

                End Try

                'lista largura
                Try
                    ' Largura and Altura are read as Double. A NULL width or height fails
                    ' conversion and stays 0.
                    largura = dr.Item("FltLargura")
                Catch ex As Exception

                End Try

                'lista altura
                Try
                    altura = dr.Item("FltAltura")
                Catch ex As Exception

                End Try

                'adicionar informações à datagrid
                DataGridViewDesenhosTamanhos.Rows.Add(strdsg, strtam, strdesc, largura, altura)

                ' The grid keeps a blank new-row placeholder as its last row, so Count - 2
                ' addresses the row just added. After three rows, Count is 4 and index 2 is
                ' locked.
                DataGridViewDesenhosTamanhos.Rows(DataGridViewDesenhosTamanhos.Rows.Count - 2).ReadOnly = True

            End While
            conn.Close()
            dr.Close()
        Catch ex As Exception
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the open orders of the selected client in the selected exercise as buttons and combo
    ''' entries, after `LimpaEncomenda` has reset the current order.
    ''' </summary>
    Private Sub CarregaEncomendas()
        LimpaEncomenda()
        Dim strnum As String = ""

        ComboBoxNumEnc.Items.Clear()
        FlowLayoutPanelEncomendas.Controls.Clear()
        ' Clearing Text as well as Items leaves no stale order number for `CarregaBotoesArtigos`
        ' to query with.
        ComboBoxNumEnc.Text = ""

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)

        Dim readerRequisicoes As SqlDataReader

        ' Open sits outside the Try, so a connection failure propagates to the caller instead of
        ' being swallowed like the query errors.
        conn.Open()


        Try
            ' Only orders with an open quantity above zero are listed, highest order number first.
            ' Both filters come from the combos' current text, so the client and exercise must be
            ' chosen before calling.
            Dim cmd = New SqlCommand("SELECT [strNumero],[strNumRequisicao] FROM [View_ListaENCCLAbertas] WHERE [CodCliente] = @cliente AND [strCodExercicio] = @exercicio AND [fltQtdAberta] > 0 ORDER BY [strNumero] DESC", conn)
            cmd.Parameters.AddWithValue("@cliente", ComboBoxCodCliente.Text)
            cmd.Parameters.AddWithValue("@exercicio", ComboBoxExercicio.Text)
            readerRequisicoes = cmd.ExecuteReader()

            Do
                While readerRequisicoes.Read
                    Try
                        Dim strrequi As String = ""

                        ' ler numero de encomenda a partir da view
                        strnum = readerRequisicoes.Item("strNumero")
                        ' The requisition number is optional. If it cannot be read, the button's
                        ' second line is left blank while the order is still listed.
                        Try
                            strrequi = readerRequisicoes.Item("strNumRequisicao")
                        Catch ex As Exception

                        End Try

                        ComboBoxNumEnc.Items.Add(strnum)

                        'criar o botão
                        Dim btnNovoe As New Button
                        btnNovoe.Tag = strnum
                        btnNovoe.Width = 120
                        btnNovoe.Text = strnum & vbCrLf & strrequi
                        btnNovoe.BackColor = Color.LightCyan
                        btnNovoe.Height = 50

                        'adicionar os botões à "FlowLayoutPanelArtigos"
                        FlowLayoutPanelArtigos.Controls.Add(btnNovoe)

                        'criar um evento click para cada botão
                        AddHandler btnNovoe.Click, AddressOf RespondeBotoesEncomendas


                        ' A WinForms control has one parent, so this Add moves the button out of
                        ' `FlowLayoutPanelArtigos`, and the button ends up only in the orders
                        ' panel.
                        FlowLayoutPanelEncomendas.Controls.Add(btnNovoe)
                    Catch ex As Exception
                    End Try

                End While
            Loop While readerRequisicoes.NextResult
            readerRequisicoes.Close()

        Catch ex As Exception
        Finally
            conn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Shows one button per distinct article of the selected order, each carrying its article code
    ''' in the Tag for `RespondeBotoesArtigos`.
    ''' </summary>
    Private Sub CarregaBotoesArtigos()

        FlowLayoutPanelArtigos.Controls.Clear()

        Dim strCodCliente As String = ComboBoxCodCliente.Text
        Dim strdesc As String = String.Empty
        Dim strart As String = String.Empty

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim leitorQuery As SqlDataReader

        ' As in `CarregaEncomendas`, an Open failure is not caught here.
        conn.Open()

        Try
            ' DISTINCT collapses view rows that repeat the same article and description, so each
            ' article gets one button.
            Dim querySt As String = "SELECT DISTINCT [StrCodArtigo],[StrDescricao] FROM [View_ListaArtigosEncomenda_ArtigosBeTrace] WHERE [strCodExercicio] = @exercicio AND [strNumero] = @numero"
            Dim command = New SqlCommand(querySt, conn)
            command.Parameters.AddWithValue("@exercicio", ComboBoxExercicio.Text)
            command.Parameters.AddWithValue("@numero", ComboBoxNumEnc.Text)

            ' Read from the selected view
            leitorQuery = command.ExecuteReader()

            Do
                While leitorQuery.Read
                    Try
                        ' A row whose article code cannot be read gets no button.
                        strart = leitorQuery.Item("StrCodArtigo")
                    Catch ex As Exception
                        ' Continue While skips the button for this row and moves straight to the
                        ' next Read.
                        Continue While
                    End Try
                    Try
                        strdesc = leitorQuery.Item("StrDescricao")
                    Catch ex As Exception
                    End Try

                    'criar o botão
                    Dim btnNovoa As New Button
                    btnNovoa.Tag = strart
                    btnNovoa.Width = 100
                    btnNovoa.Text = strart & vbCrLf & strdesc
                    btnNovoa.BackColor = Color.LightCyan
                    btnNovoa.Height = 50

                    'adicionar os botões à "FlowLayoutPanelArtigos"
                    FlowLayoutPanelArtigos.Controls.Add(btnNovoa)

                    'criar um evento click para cada botão
                    AddHandler btnNovoa.Click, AddressOf RespondeBotoesArtigos

                End While
            Loop While leitorQuery.NextResult
            leitorQuery.Close()
        Catch ex As Exception
        End Try

        ' Errors are caught above without a Finally, so this line is reached on both success and
        ' failure and the connection is still closed.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Shows one pink button per distinct piece of the current article within the selected order.
    ''' `TextBoxCodArtigo` and `ComboBoxNumEnc` must already hold those values.
    ''' </summary>
    Private Sub CarregaBotoesPecas()

        'criar o painel de botões
        FlowLayoutPanelPecas.Controls.Clear()

        Dim strtpPeca As String = String.Empty
        Dim strcor As String = String.Empty
        Dim tipoArti As String = String.Empty
        Dim strcodpeca As String = String.Empty
        Dim strCodArtigo As String = TextBoxCodArtigo.Text

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim leitorQueryPecas As SqlDataReader

        Try
            conn.Open()

            ' The article comes from the text box captured above, and the order number comes from
            ' the combo's current text.
            Dim querySt As String = "SELECT DISTINCT [StrCodTpPeca],[StrCodCor],[CodPeca],[StrTipoArtigo] FROM [View_ListaPecas_ArtigoEncomenda] WHERE [StrCodArtigo] = @artigo AND [strNumero] = @numero"
            Dim command = New SqlCommand(querySt, conn)
            command.Parameters.AddWithValue("@artigo", strCodArtigo)
            command.Parameters.AddWithValue("@numero", ComboBoxNumEnc.Text)

            'Read from the selected view
            leitorQueryPecas = command.ExecuteReader()

            Do
                While leitorQueryPecas.Read
                    Try
                        ' A row whose piece code cannot be read gets no button.
                        strcodpeca = leitorQueryPecas.Item("CodPeca")
                    Catch ex As Exception
                        Continue While
                    End Try

                    Try
                        strtpPeca = leitorQueryPecas.Item("StrCodTpPeca")
                    Catch ex As Exception
                    End Try

                    Try
                        strcor = leitorQueryPecas.Item("StrCodCor")
                    Catch ex As Exception
                    End Try

                    Try
                        tipoArti = leitorQueryPecas.Item("StrTipoArtigo")
                    Catch ex As Exception
                    End Try


                    'criar o botão
                    Dim btnNovop As New Button
                    ' The Tag bundles the piece code with the article type, so
                    ' `RespondeBotoesPecas` gets both from the clicked button. The visible text
                    ' shows only the piece-type and colour columns.
                    btnNovop.Tag = New TagPeca(strcodpeca, tipoArti)
                    btnNovop.Width = 110
                    btnNovop.Text = strtpPeca & vbCrLf & strcor
                    btnNovop.BackColor = Color.LightPink
                    btnNovop.Height = 50

                    'adicionar os botões à "FlowLayoutPanelPecas"
                    FlowLayoutPanelPecas.Controls.Add(btnNovop)

                    'criar um evento click para cada botão
                    AddHandler btnNovop.Click, AddressOf RespondeBotoesPecas
                End While
            Loop While leitorQueryPecas.NextResult
            leitorQueryPecas.Close()
        Catch ex As Exception
        Finally
            conn.Close()
        End Try

    End Sub

End Class
