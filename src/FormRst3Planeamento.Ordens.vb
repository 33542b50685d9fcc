' Renders the production plan of one machine as a stack of order cards, and loads a clicked
' order's header back into the form's editing controls. It also fills the year, company and
' document combos and finds the next free order number. carregaPlaneamentoMaquina fetches and
' sorts the orders, then builds each card. While it does so, it re-projects start and end times so
' that each order follows the previous one. Clicking a card's picture calls carregaOrdemByNumero,
' which reads one row from the planning view and then drives the combos and fields in a fixed
' order. The form fields empresas and docs must be loaded before selecionaEmpresa or
' selecionaDocumento can find a match in them.
Imports BETRACEDLL
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FormRst3Planeamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the card panel for machine maq. Orders are processed in start order, and
    ''' auxDataHora carries the end time of the previous card into the next iteration, so a
    ''' not-started order is pushed back when earlier work runs late. The projected times are
    ''' written into the order objects themselves before they are displayed.
    ''' </summary>
    Private Sub carregaPlaneamentoMaquina(maq As String)

        ' Runs backwards because disposing a child removes it from the Controls collection, so a
        ' forward index would skip every second card.
        For i As Integer = Me.flpOrdens.Controls.Count - 1 To 0 Step -1
            Me.flpOrdens.Controls(i).Dispose()
        Next
        Me.flpOrdens.Controls.Clear()

        Dim p As New ordemFabrico
        Dim ofs As New List(Of ordemFabrico)
        ofs = p.getOrdens(maq)

        ' Sorting ascending by planned start lets the auxDataHora chain follow the real sequence.
        ' For example, orders planned at 08:00, 10:00 and 13:00 are compared in that order.
        ofs.Sort(Function(x, y) x.inicio.CompareTo(y.inicio))

        Dim inicioDataHora As DateTime
        Dim fimDataHora As DateTime
        Dim auxDataHora As DateTime

        ' auxDataHora starts at the current time, so the first not-started order is compared with
        ' now rather than with a previous order.
        inicioDataHora = DateTime.Now
        fimDataHora = DateTime.Now
        auxDataHora = DateTime.Now

        For Each o In ofs

            Dim ref As New List(Of String)
            ' The sizes of the drawing are joined with " - ". For example, sizes 38, 40 and 42
            ' give "38 - 40 - 42", and an empty list leaves refString empty.
            ref = carregaTamanhosDesenho(o.desenho)
            Dim refString As String = String.Empty
            For Each r In ref
                If refString = "" Then
                    refString = r
                Else
                    refString = refString & " - " & r
                End If
            Next
            ref = Nothing

            'Panel (tudo)
            Dim pl As New System.Windows.Forms.Panel
            pl.Size = New System.Drawing.Size(265, 120)
            pl.BorderStyle = BorderStyle.FixedSingle
            pl.ForeColor = Color.White
            pl.Font = New Font("Arial", 10, FontStyle.Bold)
            ' The outer panel carries the order number. The click handler reads the number from
            ' the picture's own Tag instead.
            pl.Tag = o.numero

            'Panel esquerda (foto + numero + ordem)
            Dim pl1 As New System.Windows.Forms.Panel
            pl1.Location = New Point(0, 0)
            pl1.Size = New System.Drawing.Size(100, 120)
            pl1.ForeColor = Color.White

            'Numero de ordem
            Dim lblOrdem As New System.Windows.Forms.Label
            lblOrdem.Location = New Point(0, 0)
            lblOrdem.Size = New System.Drawing.Size(20, 25)
            lblOrdem.BorderStyle = BorderStyle.FixedSingle
            lblOrdem.ForeColor = Color.Black
            ' A gold order box marks an order that has already started.
            If o.iniciado = True Then
                lblOrdem.BackColor = Color.Gold
            Else
                lblOrdem.BackColor = Color.White
            End If


            lblOrdem.Text = o.ordem
            lblOrdem.Font = New Font("Arial", 12, FontStyle.Bold)
            lblOrdem.TextAlign = ContentAlignment.MiddleCenter

            'Numero de planeamento
            Dim lblNumero As New System.Windows.Forms.Label
            lblNumero.Location = New Point(20, 0)
            lblNumero.Size = New System.Drawing.Size(80, 25)
            lblNumero.BorderStyle = BorderStyle.FixedSingle
            lblNumero.ForeColor = Color.Black
            lblNumero.BackColor = Color.White

            lblNumero.Text = o.numero
            lblNumero.Font = New Font("Arial", 8)
            lblNumero.TextAlign = ContentAlignment.MiddleCenter


            'Foto
            Dim pic As New System.Windows.Forms.PictureBox
            pic.Location = New Point(0, 26)
            pic.Size = New System.Drawing.Size(100, 95)
            pic.BorderStyle = BorderStyle.FixedSingle
            pic.ImageLocation = getImageLocation(o.desenho)
            pic.SizeMode = PictureBoxSizeMode.Zoom
            pic.Tag = o.numero

            ' Only the picture responds to clicks; its Tag holds the order number passed to
            ' carregaOrdemByNumero.
            AddHandler pic.Click, AddressOf respondePicPlaneamento

            pl1.Controls.Add(lblOrdem)
            pl1.Controls.Add(lblNumero)
            pl1.Controls.Add(pic)

            'Panel direita (desenho + referencia + duracao + pecas + pecas por hora)
            Dim pl2 As New System.Windows.Forms.Panel
            ' X = 101 leaves a one-pixel gap after the 100-wide left panel, and 101 + 164 fills
            ' the 265-wide card.
            pl2.Location = New Point(101, 0)
            pl2.Size = New System.Drawing.Size(164, 120)
            pl2.ForeColor = Color.White


            'Desenho
            Dim lblDesenho As New System.Windows.Forms.Label
            lblDesenho.Location = New Point(3, 0)
            lblDesenho.Size = New System.Drawing.Size(160, 20)
            lblDesenho.BorderStyle = BorderStyle.FixedSingle
            lblDesenho.ForeColor = Color.Black
            lblDesenho.BackColor = Color.White
            lblDesenho.Text = o.desenho
            lblDesenho.Font = New Font("Arial", 12, FontStyle.Bold)
            lblDesenho.TextAlign = ContentAlignment.MiddleCenter


            'Referencia
            Dim lblTamanho As New System.Windows.Forms.Label
            lblTamanho.Location = New Point(4, 21)
            lblTamanho.Size = New System.Drawing.Size(159, 15)
            lblTamanho.ForeColor = Color.Black
            lblTamanho.BackColor = Color.White
            lblTamanho.Text = o.referencia
            lblTamanho.Font = New Font("Arial", 8)
            lblTamanho.TextAlign = ContentAlignment.MiddleCenter


            'Painel Inicio/Fim + qtd prevista + p.Hora + duraçao
            Dim plTempos As New System.Windows.Forms.Panel
            plTempos.Location = New Point(4, 40)
            plTempos.Size = New System.Drawing.Size(160, 59)
            ' Orange is the default colour, and it stays orange if the started-order calculation
            ' below throws.
            plTempos.BackColor = Color.Orange

            'Se ordem ja iniciou ??
            If o.iniciado = True Then

                'Buscar pecas produzidas e tempos
                Try

                    Dim pecasProduzidas As Integer = 0
                    Dim pecasBoas As Integer = 0
                    Dim inicioReal As DateTime = DateTime.Now
                    Dim fimReal As DateTime = DateTime.Now
                    carregaQtdsProduzidas(maq, o.desenho, pecasProduzidas, pecasBoas)
                    carregaTemposProducao(maq, o.desenho, inicioReal, fimReal)

                    'Calcular fim planeado
                    Dim mediaTurno As Integer = CarregaMediaTurno(maq)
                    Dim mediaHoraLocal As Integer = 0
                    Dim minutosRestantes As Integer = 0
                    Try
                        mediaHoraLocal = mediaTurno
                        ' Integer `/` in VB yields a Double, so 300 good pieces at 120 per hour
                        ' gives 2.5 h × 60 = 150 minutes, converted to Integer with banker's
                        ' rounding. A zero average gives Infinity or NaN, and the conversion
                        ' throws. The inner catch then leaves minutosRestantes at 0 and
                        ' qtdPecasHora unchanged.
                        minutosRestantes = (pecasBoas / mediaHoraLocal) * 60
                        o.qtdPecasHora = mediaHoraLocal
                    Catch ex As Exception

                    End Try


                    Dim fim As New TimeSpan(0, minutosRestantes, 0) 'horas, mins, segundos
                    ' The projected end is now plus the computed minutes. With a zero result, the
                    ' projected end is simply the current time.
                    Dim novoFim As DateTime = DateTime.Now.Add(fim)

                    ' dif is positive when the projected end falls after the planned end. For
                    ' example, planned 14:00 and projected 14:20 give dif = 20.
                    Dim dif As Integer = DateDiff(DateInterval.Minute, o.fim, novoFim)

                    ' The projected end replaces the planned one, so the end label, the duration
                    ' and the next card's chaining all use it.
                    o.fim = novoFim

                    ' More than one minute late turns the panel red. On time or early turns it
                    ' green.
                    If dif > 1 Then
                        plTempos.BackColor = Color.Red
                        plTempos.BackColor = Color.Red

                    Else
                        plTempos.BackColor = Color.Green
                        plTempos.BackColor = Color.Green
                    End If


                Catch ex As Exception

                End Try

            Else

                'Nao iniciado, comparar com o fim da ordem anterior (ou hora actual) e mudar cor
                Dim agora As DateTime = auxDataHora


                ' Positive dif means the planned start has already passed or the previous order
                ' ends later. For example, planned 10:00 against agora 10:45 gives dif = 45.
                Dim dif As Integer = DateDiff(DateInterval.Minute, o.inicio, agora)

                ' Start and end both move by dif minutes, so the planned duration is kept; with
                ' the 45-minute example, 10:00–12:00 becomes 10:45–12:45. An order whose planned
                ' start is still ahead keeps its times and colour.
                If dif > 0 Then
                    o.inicio = agora
                    o.fim = o.fim.AddMinutes(dif)
                    plTempos.BackColor = Color.Red
                    plTempos.BackColor = Color.Red

                End If

            End If

            'Se for pausa, mudar para cor de Laranja
            If o.pausa = True Then
                ' A paused order is always shown orange, overriding red or green.
                plTempos.BackColor = Color.Orange
            End If

            ' The end, projected or shifted, becomes the reference for the next order in the loop.
            auxDataHora = o.fim

            'Inicio (hora)
            Dim lblInicio As New System.Windows.Forms.Label
            lblInicio.Location = New Point(0, 0)
            lblInicio.Size = New System.Drawing.Size(75, 30)
            ' Two-digit hour and minute, for example 08:05.
            lblInicio.Text = o.inicio.Hour.ToString("D2") & ":" & o.inicio.Minute.ToString("D2")
            lblInicio.Font = New Font("Arial", 18, FontStyle.Bold)
            lblInicio.TextAlign = ContentAlignment.MiddleCenter
            lblInicio.ForeColor = Color.Black

            'Fim (hora+data)
            Dim lblFim As New System.Windows.Forms.Label
            lblFim.Location = New Point(0, 30)
            lblFim.Size = New System.Drawing.Size(75, 29)
            ' The end label shows the short date on one line and HH:mm on the next, because an
            ' order can end on a later day.
            lblFim.Text = o.fim.ToShortDateString & vbNewLine & o.fim.Hour.ToString("D2") & ":" & o.fim.Minute.ToString("D2")
            lblFim.Font = New Font("Arial", 8, FontStyle.Bold)
            lblFim.TextAlign = ContentAlignment.MiddleCenter
            lblFim.ForeColor = Color.Black

            'Qtd prevista
            Dim lblQtdPrevista As New System.Windows.Forms.Label
            lblQtdPrevista.Location = New Point(76, 0)
            lblQtdPrevista.Size = New System.Drawing.Size(84, 20)
            lblQtdPrevista.Text = "Previsto: " & o.qtdPrevista
            lblQtdPrevista.Font = New Font("Arial", 8)
            lblQtdPrevista.TextAlign = ContentAlignment.MiddleRight
            lblQtdPrevista.ForeColor = Color.Black

            'Pecas por hora
            Dim lblpHora As New System.Windows.Forms.Label
            lblpHora.Location = New Point(76, 20)
            lblpHora.Size = New System.Drawing.Size(84, 20)
            lblpHora.Text = "P/Hora: " & o.qtdPecasHora
            lblpHora.Font = New Font("Arial", 8)
            lblpHora.TextAlign = ContentAlignment.MiddleRight
            lblpHora.ForeColor = Color.Black

            'Duraçao
            Dim lblDuracaoPlaneada As New System.Windows.Forms.Label
            lblDuracaoPlaneada.Location = New Point(76, 40)
            lblDuracaoPlaneada.Size = New System.Drawing.Size(84, 20)
            ' The duration is measured after the adjustments above, so it reflects the displayed
            ' start and end.
            Dim duracaominutos As Integer = DateDiff(DateInterval.Minute, o.inicio, o.fim)
            Dim duraçao As New TimeSpan(0, duracaominutos, 0)
            ' Whole hours come from Fix(TotalHours), so the display is not limited to 24 hours.
            ' For example, 150 minutes shows "2:30" and 1500 minutes shows "25:00".
            lblDuracaoPlaneada.Text = "Duração: " & Fix(duraçao.TotalHours) & ":" & duraçao.Minutes.ToString("D2")
            lblDuracaoPlaneada.Font = New Font("Arial", 8)
            lblDuracaoPlaneada.TextAlign = ContentAlignment.MiddleRight
            lblDuracaoPlaneada.ForeColor = Color.Black

            plTempos.Controls.Add(lblInicio)
            plTempos.Controls.Add(lblFim)
            plTempos.Controls.Add(lblQtdPrevista)
            plTempos.Controls.Add(lblpHora)
            plTempos.Controls.Add(lblDuracaoPlaneada)

            'Tamanho
            Dim lblRef As New System.Windows.Forms.Label
            lblRef.Location = New Point(4, 100)
            lblRef.Size = New System.Drawing.Size(160, 15)
            lblRef.Text = refString
            lblRef.Font = New Font("Arial", 8)
            lblRef.TextAlign = ContentAlignment.MiddleCenter

            pl2.Controls.Add(lblDesenho)
            pl2.Controls.Add(lblTamanho)
            pl2.Controls.Add(plTempos)
            pl2.Controls.Add(lblRef)

            pl.Controls.Add(pl1)
            pl.Controls.Add(pl2)

            Me.flpOrdens.Controls.Add(pl)
        Next


    End Sub

    ''' <summary>
    ''' Handles a click on a card picture. When the order cannot be loaded, the client selection is
    ''' cleared through limpaClientes.
    ''' </summary>
    Private Sub respondePicPlaneamento(sender As Object, e As EventArgs)

        Dim pb As PictureBox = DirectCast(sender, PictureBox)

        ' Tag is an Object holding the order number and is converted to String for the lookup.
        If carregaOrdemByNumero(pb.Tag) = False Then
            limpaClientes()
        End If

    End Sub

    ''' <summary>
    ''' Reads one order header by its string number and copies it into the header controls. It
    ''' returns False when the row cannot be read or any control update throws. A number with no
    ''' matching row makes the column reads throw, so it also returns False.
    ''' </summary>
    Private Function carregaOrdemByNumero(numero As String) As Boolean

        'Ligaçao à base de dados
        Dim ligaBD As New SqlConnection(conexao)
        Dim sqlcmd As New SqlCommand
        Dim sqldata As SqlDataReader

        'Variaveis cabeçalho OF
        Dim anoOrdem As String = String.Empty
        Dim empOrdem As String = String.Empty
        Dim docOrdem As String = String.Empty
        Dim numOrdem As Integer = 0
        Dim hash As String = String.Empty
        Dim encomenda2 As String = String.Empty
        Dim codCliente As String = String.Empty
        Dim desenho As String = String.Empty
        Dim referencia As String = String.Empty
        Dim maquina As String = String.Empty
        Dim inicio As DateTime
        Dim tempoSetup As Integer = 0
        Dim qtdPrevista As Integer = 0
        Dim PecasHora As Integer = 0
        Dim fim As DateTime
        Dim iniciado As Boolean = False
        Dim eliminado As Boolean = False
        Dim concluido As Boolean = False
        Dim erro2 As Boolean = False

        Try
            'Abrir Ligacao
            ligaBD.Open()
            'Declarar Comando
            sqlcmd.Connection = ligaBD

            'Declarar Pesquisa
            sqlcmd.CommandText = "SELECT strAno, chrEmp, strDoc, intNumero, strCodDesenho, strRefCliente, strCodMaquina, " &
                "dtmInicio, intTempoSetup, fltQtdPrevista, fltPecasHora, dtmFim, strCodCliente, strHash, bitIniciado, " &
                "bitEliminado, updateCab, updateLin, bitConcluido, strEncomenda " &
                "FROM View_PLN_ListaPlaneamentos WHERE strNumero = @numero "
            ' A Nothing number is sent as an empty string, so the parameter always has a value.
            sqlcmd.Parameters.AddWithValue("@numero", If(numero, String.Empty))
            'Executar
            sqldata = sqlcmd.ExecuteReader
            ' Only the first matching row is used; the return value of Read is not checked and
            ' relies on the column reads failing when there is no row.
            sqldata.Read()

            'Ler

            Try
                ' The order reference is read in its own Try, so a missing or null strEncomenda
                ' leaves encomenda2 empty instead of failing the whole load.
                Try
                    encomenda2 = sqldata("strEncomenda")
                Catch ex As Exception

                End Try

                ' Any other null or unconvertible column lands in the catch below and sets erro2,
                ' which aborts the load before any control is touched.
                anoOrdem = sqldata("strAno")
                empOrdem = sqldata("chrEmp")
                docOrdem = sqldata("strDoc")
                numOrdem = sqldata("intNumero")
                hash = sqldata("strHash")
                codCliente = sqldata("strCodCliente")
                desenho = sqldata("strCodDesenho")
                referencia = sqldata("strRefCliente")
                maquina = sqldata("strCodMaquina")
                inicio = sqldata("dtmInicio")
                tempoSetup = sqldata("intTempoSetup")
                qtdPrevista = sqldata("fltQtdPrevista")
                PecasHora = sqldata("fltPecasHora")
                fim = sqldata("dtmFim")
                ' A null bit column is read as False.
                iniciado = If(IsDBNull(sqldata("bitIniciado")), 0, sqldata("bitIniciado"))
                eliminado = If(IsDBNull(sqldata("bitEliminado")), 0, sqldata("bitEliminado"))
                concluido = If(IsDBNull(sqldata("bitConcluido")), 0, sqldata("bitConcluido"))
                ' The two update stamps are stored in form-level fields, not locals, so other code
                ' in the form can read them after the load.
                updateStampCab = sqldata("updateCab")
                updateStampLin = sqldata("updateLin")

            Catch ex As Exception
                erro2 = True
            End Try

            'Fechar Ligaçao
            sqldata.Close()
        Catch ex2 As Exception
            ' Connection and query failures also return False through erro2.
            erro2 = True

        Finally
            ' The connection is closed in every path, including when the reader was never created.
            ligaBD.Close()
            sqldata = Nothing
            sqlcmd = Nothing
            ligaBD = Nothing
        End Try


        ' Returning here leaves the form's controls exactly as they were before the click.
        If erro2 = True Then
            Return False
        End If

        ' Drawings are loaded before cbDesenhos is set, the reference is set after the drawing,
        ' and order references are loaded before cbEncomendas is set.
        Try

            'Selecionar Ano
            selecionaAno(anoOrdem)
            'Selecionar Empresa
            selecionaEmpresa(empOrdem)
            'Selecionar Documento
            selecionaDocumento(docOrdem)

            'Numero OF
            Me.txtNumero.Text = numOrdem
            ' txtStrNumero receives the string key used for the lookup, and txtNumero receives the
            ' numeric part read from the row.
            Me.txtStrNumero.Text = numero

            'Hash
            Me.lblHash.Text = hash

            'Selecionar Cliente
            selecionaCliente(codCliente)

            'Carregar Desenhos
            carregaDesenhos()

            'Selecionar Desenho
            Me.cbDesenhos.Text = desenho
            selecionaDesenho()

            'Selecionar Referencias
            Me.cbReferencias.Text = referencia
            selecionaReferencia()

            'Selecionar Encomenda
            carregaEncomendas()
            Try
                Me.cbEncomendas.Text = encomenda2
            Catch ex As Exception
                Me.cbEncomendas.Text = ""
            End Try

            ' Matches the machine code against maqs, then finds the combo item whose text equals
            ' that machine's name. The controlo flag stops the outer loop after the first match,
            ' and with no match the current selection stays unchanged.
            Dim controlo As Boolean = False
            Me.chkMaquinas.Checked = True
            For i = 0 To Me.cbMaquina.Items.Count - 1

                If controlo = True Then
                    Exit For
                End If

                For Each m In maqs

                    If m.codigo = maquina Then
                        If m.nome = Me.cbMaquina.Items(i).ToString Then
                            cbMaquina.SelectedIndex = i
                            controlo = True
                            Exit For
                        End If
                    End If

                Next

            Next

            'Inicio
            Me.dtpInicio.Value = inicio

            'Tempo Setup
            Me.nudSetup.Value = tempoSetup

            ' The numeric quantities are converted implicitly to text for the boxes.
            Me.txtQtdPrevista.Text = qtdPrevista
            Me.txtQtdPecasHoras.Text = PecasHora

            'Fim
            Me.dtpFim.Value = fim

            'Desabilitar edição cabeçalho
            Me.tlpCabOrdem.Enabled = False

            'Se estiver iniciado trocar icons
            If iniciado = True Then
                ' A started order can no longer be associated with production; the finalize button
                ' appears only while it is started and not yet concluded.
                Me.tsbAssociarProd.Visible = False
            Else
                Me.tsbAssociarProd.Visible = True
            End If
            If iniciado = True And concluido = False Then
                Me.tsbFinalizarOrdem.Visible = True
            Else
                Me.tsbFinalizarOrdem.Visible = False
            End If
            ' The machine is locked once the order has started.
            If iniciado = True Then
                cbMaquina.Enabled = False
            Else
                cbMaquina.Enabled = True
            End If

            Me.ckbEliminado.Checked = eliminado

            ' Concluded or deleted orders lock the line panel against editing.
            If concluido = True Or eliminado = True Then
                Me.pnlLinha.Enabled = False
            Else
                Me.pnlLinha.Enabled = True
            End If


            Return True

        Catch ex As Exception
            ' A failure here can leave some controls already updated, because earlier assignments
            ' are not undone.
            Return False
        End Try


    End Function

#Region "Métodos - Ano"

    Private Sub limpaAnos()
        Me.cbAno.Items.Clear()
        anos = New List(Of String)
    End Sub

    ''' <summary>
    ''' Fills the year combo with a blank first entry followed by the years from getAnos, then
    ''' selects the current year.
    ''' </summary>
    Private Sub carregaAnos()

        'Limpar combo
        limpaAnos()

        'Carregar Anos
        anos = getAnos()

        'Adicionar em branco
        Me.cbAno.Items.Add("")

        'Adicionar combo
        For Each a In anos
            Me.cbAno.Items.Add(a)
        Next

        'Selecionar ano actual
        selecionaAno(DateTime.Now.Year.ToString)

    End Sub

    Private Sub selecionaAno(ano As String)
        ' FindString matches by prefix, ignoring case, and returns -1 when nothing matches, which
        ' leaves the combo with no selection.
        Me.cbAno.SelectedIndex = Me.cbAno.FindString(ano)
    End Sub

    ''' <summary>
    ''' Returns the distinct years found in the order headers, always including the current year.
    ''' When the current year was missing, it is appended and so comes first after the final
    ''' Reverse. The list is reversed, not sorted, so it relies on the order the query returns. A
    ''' failed query still yields a list holding only the current year.
    ''' </summary>
    Function getAnos() As List(Of String)

        Dim anosAux As New List(Of String)

        'Ligaçao à base de dados
        Dim ligaBD As New SqlConnection(conexao)
        Dim sqlcmd As New SqlCommand
        Dim sqldata As SqlDataReader

        Try

            'Abrir Ligacao
            ligaBD.Open()
            'Declarar Comando
            sqlcmd.Connection = ligaBD

            'Declarar Pesquisa Anos
            sqlcmd.CommandText = "SELECT DISTINCT strAno FROM M01_PLN_OrdensFabrico_Cab"
            'Executar
            sqldata = sqlcmd.ExecuteReader
            'Ler

            Do
                ' The outer loop walks every result set and the inner loop every row.
                Do While sqldata.Read()

                    Try
                        ' A null or unconvertible year is skipped without stopping the read.
                        anosAux.Add(sqldata("strAno"))
                    Catch ex As Exception
                    End Try

                Loop
            Loop While sqldata.NextResult()
            'Fechar Ligaçao
            sqldata.Close()
        Catch ex2 As Exception

        Finally
            ligaBD.Close()
            sqldata = Nothing
            sqlcmd = Nothing
            ligaBD = Nothing
        End Try

        Dim actExiste As Boolean = False

        For Each ano In anosAux
            If ano = DateTime.Now.Year.ToString Then
                actExiste = True
                Exit For
            End If
        Next

        If actExiste = False Then
            ' The Integer year is converted to String when added to the list.
            anosAux.Add(DateTime.Now.Year)
        End If

        Dim anosAux2 As List(Of String)

        ' Distinct removes repeated years before the order is reversed.
        anosAux2 = anosAux.Distinct().ToList
        anosAux = anosAux2

        anosAux.Reverse()

        Return anosAux

    End Function

#End Region

#Region "Métodos - Empresa"

    Private Sub limpaEmpresas()
        empresas = New List(Of empresa)
        Me.cbEmpresa.Items.Clear()
    End Sub

    ''' <summary>
    ''' Fills the company combo with a blank entry and every company name, then selects the company
    ''' held in ScrCharEmp.
    ''' </summary>
    Private Sub carregaEmpresas()

        'Limpar combo
        limpaEmpresas()

        'Carregar empresas
        Dim e As New empresa
        empresas = e.getEmpresas()

        'Adicionar em branco
        Me.cbEmpresa.Items.Add("")

        'Adicionar combo
        For Each emp In empresas
            Me.cbEmpresa.Items.Add(emp.nome)
        Next

        'Selecionar empresa actual
        selecionaEmpresa(ScrCharEmp)

    End Sub

    ''' <summary>
    ''' Converts a company code to its display name and selects it. Without Exit For the last
    ''' matching entry wins, and with no match nome stays empty.
    ''' </summary>
    Private Sub selecionaEmpresa(charEmp As String)

        'Encontrar nome
        Dim nome As String = String.Empty
        For Each emp In empresas
            If emp.codigo = charEmp Then
                nome = emp.nome
            End If
        Next

        'Selecionar combo
        Me.cbEmpresa.SelectedIndex = Me.cbEmpresa.FindString(nome)

    End Sub

    ''' <summary>
    ''' The reverse of selecionaEmpresa: it returns the code of the first company whose name
    ''' matches, or an empty string when none does.
    ''' </summary>
    Function findCodigoEmpresa(nome As String) As String

        'Procurar codigo empresa
        Dim codigoEmp As String = String.Empty

        For Each emp In empresas
            If emp.nome = nome Then
                codigoEmp = emp.codigo
                Exit For
            End If
        Next

        'Retornar Empresa
        Return codigoEmp

    End Function

#End Region

#Region "Métodos - Documento"

    Private Sub limpaDocumentos()
        docs = New List(Of documento)
        Me.cbDocumento.Items.Clear()
    End Sub

    ''' <summary>
    ''' Fills the document combo like the company combo, then selects the document with code "OF" by
    ''' default.
    ''' </summary>
    Private Sub carregaDocumentos()

        'Limpar combo
        limpaDocumentos()

        'Carregar documentos
        Dim d As New documento
        docs = d.getDocumentos()

        'Adicionar em branco
        Me.cbDocumento.Items.Add("")

        'Adicionar combo
        For Each doc In docs
            Me.cbDocumento.Items.Add(doc.nome)
        Next

        'Selecionar documento OF
        selecionaDocumento("OF")

    End Sub

    ''' <summary>
    ''' Selects a document by its code. The last entry with that code supplies the name.
    ''' </summary>
    Private Sub selecionaDocumento(doc As String)

        'Encontrar nome
        Dim nome As String = String.Empty
        For Each d In docs
            If d.codigo = doc Then
                nome = d.nome
            End If
        Next

        'Selecionar combo
        Me.cbDocumento.SelectedIndex = Me.cbDocumento.FindString(nome)

    End Sub

    ''' <summary>
    ''' Returns the code of the first document whose name matches, or an empty string when none
    ''' does.
    ''' </summary>
    Function findCodigoDocumento(nome As String) As String

        'Encontrar codigo
        Dim doc As String = String.Empty
        For Each d In docs
            If d.nome = nome Then
                doc = d.codigo
                Exit For
            End If
        Next

        'Retornar Codigo
        Return doc

    End Function

    ''' <summary>
    ''' Returns the next order number for a year, company and document as the current MAX plus one.
    ''' For example, a maximum of 57 gives 58.
    ''' </summary>
    Function getNumeroLivre(ano As String, emp As String, doc As String) As Integer

        'Ligaçao à base de dados
        Dim ligaBD As New SqlConnection(conexao)
        Dim sqlcmd As New SqlCommand
        Dim sqldata As SqlDataReader
        Dim num As Integer = 1

        Try
            'Abrir Ligacao
            ligaBD.Open()
            'Declarar Comando
            sqlcmd.Connection = ligaBD

            'Declarar Pesquisa ultimo numero
            sqlcmd.CommandText = "SELECT MAX(intNumero) AS nr FROM M01_PLN_OrdensFabrico_Cab " &
                "WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc"
            sqlcmd.Parameters.AddWithValue("@ano", If(ano, String.Empty))
            sqlcmd.Parameters.AddWithValue("@emp", If(emp, String.Empty))
            sqlcmd.Parameters.AddWithValue("@doc", If(doc, String.Empty))
            'Executar
            sqldata = sqlcmd.ExecuteReader
            sqldata.Read()

            Try
                ' With no matching rows MAX returns NULL, the conversion throws, and num falls
                ' back to 1. A connection failure also returns the initial value 1.
                num = sqldata("nr")
                num = num + 1
            Catch ex As Exception
                num = 1
            End Try

            'Fechar Ligaçao
            sqldata.Close()
        Catch ex2 As Exception

        Finally
            ligaBD.Close()
            sqldata = Nothing
            sqlcmd = Nothing
            ligaBD = Nothing
        End Try

        Return num

    End Function

#End Region

End Class
