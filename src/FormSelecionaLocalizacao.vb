''' <summary>
''' A modal picker that builds a location code from four nested choices: warehouse, shelf, position
''' and level. Each level's buttons are created from lists fetched through Class_RstArmazem once the
''' level above is clicked, and each click clears every level below it. The four public code fields
''' hold the current choices, and txtLocalizacao always shows them joined together. Alternatively, a
''' full code typed into the text box, or passed to the constructor, is split into its four parts
''' and checked level by level against the loaded lists.
''' </summary>
Public Class FormSelecionaLocalizacao
    ''' <summary>
    ''' Stays Cancel: callers test the form's DialogResult, which becomes OK only after all four
    ''' codes are set, either through Confirm or through Enter with a valid code.
    ''' </summary>
    Public msgResult As MsgBoxResult = MsgBoxResult.Cancel
    ''' <summary>
    ''' Read by the caller after the dialog returns OK; an empty value means that level is not
    ''' chosen.
    ''' </summary>
    Public codArmazem As String = String.Empty
    Public codEstante As String = String.Empty
    Public codPosicao As String = String.Empty
    Public codNivel As String = String.Empty
    ''' <summary>
    ''' Hold what each level last loaded, so carregaLocalizacao can check typed parts against them.
    ''' </summary>
    Dim lstArmazens As New List(Of Class_RstArmazem)
    Dim lstEstantes As New List(Of String)
    Dim lstPosicao As New List(Of String)
    Dim lstNivel As New List(Of String)
    Dim msg_selectArm As String = String.Empty
    Dim msg_selectEst As String = String.Empty
    Dim msg_selectPos As String = String.Empty
    Dim msg_selectNv As String = String.Empty
    Dim selected_color As Color = Color.LightSteelBlue
    ''' <summary>
    ''' When True, only warehouses flagged for reception are offered or accepted.
    ''' </summary>
    Private rececao As Boolean = False
    ''' <summary>
    ''' Preset location; if non-empty, the form validates it on Load instead of starting from a
    ''' blank warehouse list.
    ''' </summary>
    Private localizacao As String = String.Empty

    ''' <summary>
    ''' Fields are only stored here; nothing is loaded until the Load event.
    ''' </summary>
    Public Sub New(ByVal localizacao As String, Optional ByVal rececao As Boolean = False)

        ' This call is required by the designer.
        InitializeComponent()
        Me.rececao = rececao
        Me.localizacao = localizacao
    End Sub

#Region "Form"
    Private Sub FormSelecionaLocalizacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        limpaFormulario()
        ' With a preset, carregaLocalizacao loads the warehouses itself, and reloads them if the
        ' preset fails.
        If localizacao = "" Then
            carregaArmazens()
        Else
            txtLocalizacao.Text = localizacao
            carregaLocalizacao()
        End If

    End Sub

#End Region

#Region "METODOS"
    ''' <summary>
    ''' Clears every level and shows the resulting empty code.
    ''' </summary>
    Private Sub limpaFormulario()
        limpaArmazens()
        atualizaCodigoLocalizacao(codArmazem, codEstante, codPosicao, codNivel)
    End Sub

    Private Sub limpaArmazens()
        flpArmazem.Controls.Clear()
        lstArmazens = New List(Of Class_RstArmazem)
        limpaArmazem()
    End Sub

    ''' <summary>
    ''' Each clear method calls the next level's, so clearing one level clears all levels below it.
    ''' </summary>
    Private Sub limpaArmazem()
        codArmazem = ""
        limpaEstantes()
    End Sub


    ''' <summary>
    ''' Warehouse buttons are sorted by codigo; the Tag holds the code and the text adds the
    ''' description on a second line.
    ''' </summary>
    Private Sub carregaArmazens()
        Dim btn As Button
        limpaArmazens()

        lstArmazens = Class_RstArmazem.GetLista(False, False)
        lstArmazens.Sort(Function(x, y) x.codigo.CompareTo(y.codigo))
        For Each r As Class_RstArmazem In lstArmazens
            ' In reception mode, warehouses without the rececao flag get no button.
            If rececao = True Then
                If r.rececao = False Then
                    Continue For
                End If
            End If

            btn = New Button
            btn.Tag = r.codigo
            btn.Text = r.codigo + vbNewLine + r.descricao
            btn.BackColor = SystemColors.Control
            btn.Font = New Font("Calibri", 9)
            btn.Size = New Size(flpArmazem.Size.Width - 25, 50)
            flpArmazem.Controls.Add(btn)

            AddHandler btn.Click, AddressOf respondeBotoesArmazem
        Next
    End Sub

    ''' <summary>
    ''' Highlights only the clicked button, then loads shelves, which resets position and level
    ''' before the code is redisplayed.
    ''' </summary>
    Private Sub respondeBotoesArmazem(sender As Button, e As EventArgs)
        Dim btn As Button = sender
        codArmazem = btn.Tag

        For Each b As Button In flpArmazem.Controls
            If b.Tag = btn.Tag Then
                b.BackColor = selected_color
            Else
                b.BackColor = SystemColors.Control
            End If
        Next

        Call carregaEstante(codArmazem)
        atualizaCodigoLocalizacao(codArmazem, codEstante, codPosicao, codNivel)
    End Sub

    ''' <summary>
    ''' Walks backwards because disposing a control removes it from the collection, which would
    ''' shift the later indexes.
    ''' </summary>
    Private Sub descartaBotoes(painel As Control)
        For i As Integer = painel.Controls.Count - 1 To 0 Step -1
            Dim c As Control = painel.Controls(i)
            ' Each button gets its own Font, so the Font is kept before the button is disposed and
            ' then disposed too.
            Dim f As Font = c.Font
            c.Dispose()
            f.Dispose()
        Next
    End Sub

    Private Sub limpaEstantes()
        descartaBotoes(flpEstante)
        flpEstante.Controls.Clear()
        limpaEstante()
    End Sub

    Private Sub limpaEstante()
        codEstante = ""
        limpaPosicoes()
    End Sub


    ''' <summary>
    ''' Called only after a warehouse is set; loading shelves clears shelf, position and level
    ''' first.
    ''' </summary>
    Private Sub carregaEstante(codigoArmazem As String)
        Dim btn As Button

        limpaEstantes()
        lstEstantes = Class_RstArmazem.getEstantes(codigoArmazem)
        lstEstantes.Sort(Function(x, y) x.CompareTo(y))
        For Each e In lstEstantes
            btn = New Button
            btn.Tag = e
            btn.Text = e
            btn.BackColor = SystemColors.Control
            btn.Font = New Font("Calibri", 10)
            ' Sized for three per row: a 325-pixel-wide panel gives (325 - 25) / 3 = 100 pixels
            ' per button.
            btn.Size = New Size((flpEstante.Size.Width - 25) / 3, 50)
            flpEstante.Controls.Add(btn)

            AddHandler btn.Click, AddressOf respondeBotoesEstante
        Next
    End Sub

    ''' <summary>
    ''' Loading positions clears the chosen position and level, so the code shown afterwards has
    ''' only warehouse and shelf.
    ''' </summary>
    Private Sub respondeBotoesEstante(sender As Button, e As EventArgs)

        Dim btn As Button = sender
        codEstante = btn.Tag
        For Each b As Button In flpEstante.Controls
            If b.Tag = btn.Tag Then
                b.BackColor = selected_color
            Else
                b.BackColor = SystemColors.Control
            End If
        Next

        Call carregaPosicao(codArmazem, codEstante)
        atualizaCodigoLocalizacao(codArmazem, codEstante, codPosicao, codNivel)
    End Sub

    Private Sub limpaPosicoes()
        descartaBotoes(flpPosicao)
        flpPosicao.Controls.Clear()
        limpaPosicao()
    End Sub

    Private Sub limpaPosicao()
        codPosicao = ""
        limpaNiveis()
    End Sub

    Private Sub carregaPosicao(codigoArmazem As String, codigoEstante As String)
        Dim btn As Button

        limpaPosicoes()
        lstPosicao = Class_RstArmazem.getPosicoes(codigoArmazem, codigoEstante)
        lstPosicao.Sort(Function(x, y) x.CompareTo(y))
        For Each p In lstPosicao
            btn = New Button
            btn.Tag = p
            btn.Text = p
            btn.BackColor = SystemColors.Control
            btn.Font = New Font("Calibri", 10)
            btn.Size = New Size((flpPosicao.Size.Width - 25) / 3, 50)
            flpPosicao.Controls.Add(btn)

            AddHandler btn.Click, AddressOf respondeBotoesPosicao
        Next

    End Sub

    ''' <summary>
    ''' Clears the level choice before the new position's levels are loaded.
    ''' </summary>
    Private Sub respondeBotoesPosicao(sender As Button, e As EventArgs)

        limpaPosicao()
        Dim btn As Button = sender
        codPosicao = btn.Tag
        For Each b As Button In flpPosicao.Controls
            If b.Tag = btn.Tag Then
                b.BackColor = selected_color
            Else
                b.BackColor = SystemColors.Control
            End If
        Next

        Call carregaNivel(codArmazem, codEstante, codPosicao)
        atualizaCodigoLocalizacao(codArmazem, codEstante, codPosicao, codNivel)
    End Sub

    Private Sub limpaNiveis()
        descartaBotoes(flpNivel)
        flpNivel.Controls.Clear()
        limpaNivel()
    End Sub

    Private Sub limpaNivel()
        codNivel = ""
    End Sub

    Private Sub carregaNivel(codigoArmazem As String, codigoEstante As String, codigoPosicao As String)
        Dim btn As Button

        limpaNiveis()
        lstNivel = Class_RstArmazem.getNiveis(codigoArmazem, codigoEstante, codigoPosicao)
        ' Levels are not sorted; they keep the order getNiveis returns, one full-width button per
        ' row.
        For Each n In lstNivel
            btn = New Button
            btn.Tag = n
            btn.Text = n
            btn.BackColor = SystemColors.Control
            btn.Font = New Font("Calibri", 10)
            btn.Size = New Size(flpNivel.Size.Width - 10, 60)
            flpNivel.Controls.Add(btn)

            AddHandler btn.Click, AddressOf respondeBotoesNivel
        Next
    End Sub

    ''' <summary>
    ''' Selecting a level completes all four codes, so Confirm will accept the choice afterwards.
    ''' </summary>
    Private Sub respondeBotoesNivel(sender As Button, e As EventArgs)

        limpaNivel()
        Dim btn As Button = sender
        codNivel = btn.Tag
        For Each b As Button In flpNivel.Controls
            If b.Tag = btn.Tag Then
                b.BackColor = selected_color
            Else
                b.BackColor = SystemColors.Control
            End If
        Next
        atualizaCodigoLocalizacao(codArmazem, codEstante, codPosicao, codNivel)
    End Sub

    ''' <summary>
    ''' Empty codes add nothing: with only warehouse "01" and shelf "12" chosen, the box shows
    ''' "0112".
    ''' </summary>
    Private Sub atualizaCodigoLocalizacao(codigoArmazem As String, codigoEstante As String, codigoPosicao As String, codigoNivel As String)
        txtLocalizacao.Text = codigoArmazem + codigoEstante + codigoPosicao + codigoNivel

    End Sub
#End Region

#Region "BOTOES"
    ''' <summary>
    ''' Checks the levels from the top down and reports only the first one missing.
    ''' </summary>
    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        If codArmazem = "" Then
            MsgBox(msg_selectArm, vbOKOnly, "BE TRACE")
            Return
        ElseIf codEstante = "" Then
            MsgBox(msg_selectEst, vbOKOnly, "BE TRACE")
            Return
        ElseIf codPosicao = "" Then
            MsgBox(msg_selectPos, vbOKOnly, "BE TRACE")
            Return
        ElseIf codNivel = "" Then
            MsgBox(msg_selectNv, vbOKOnly, "BE TRACE")
            Return
        End If

        ' Setting OK is what callers test; Cancel or closing the window leaves the result as
        ' Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears the codes so a caller that ignores the DialogResult still gets no location.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' btnCancelar_Click clears the codes so a caller that ignores the DialogResult still gets
        ' no location.
        codArmazem = ""
        codEstante = ""
        codPosicao = ""
        codNivel = ""
        Me.Close()
    End Sub

    Private Sub txtLocalizacao_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLocalizacao.KeyDown

        ' Enter closes with OK only when every part of the typed code is found; on failure the
        ' form stays open with the text cleared.
        If e.KeyCode = Keys.Return Then
            If carregaLocalizacao() = True Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole selection from txtLocalizacao, loading each level and checking its part
    ''' against the loaded list before going down. It returns True only if all four parts are found.
    ''' </summary>
    Private Function carregaLocalizacao() As Boolean
        Dim retorno As Boolean = False
        Try
            Dim armazem, estante, posicao, nivel As String
            ' Fixed layout: for "0112A3" the parts are warehouse "01", shelf "12", position "A"
            ' and level "3". The level is always the last character, whatever the length.
            armazem = Strings.Left(txtLocalizacao.Text, 2)
            estante = Strings.Right(Strings.Left(txtLocalizacao.Text, 4), 2)
            posicao = Strings.Right(Strings.Left(txtLocalizacao.Text, 5), 1)
            nivel = Strings.Right(txtLocalizacao.Text, 1)

            ' The warehouse list is reloaded so the lookup and the buttons reflect the reception
            ' filter.
            carregaArmazens()
            ' Applies the same reception rule as the button list, so a typed code cannot pick a
            ' warehouse that has no button.
            codArmazem = lstArmazens.Find(Function(x) x.codigo = armazem AndAlso (Not rececao OrElse x.rececao)).codigo
            If codArmazem = "" Then
                Throw New Exception("Armazém inválido")
            End If
            For Each b As Button In flpArmazem.Controls
                If b.Tag = codArmazem Then
                    b.BackColor = selected_color
                Else
                    b.BackColor = SystemColors.Control
                End If
            Next

            ' Each level is loaded only after the level above is confirmed, because the lists
            ' depend on the codes already chosen.
            carregaEstante(codArmazem)
            codEstante = lstEstantes.Find(Function(x) x = estante)
            If codEstante = "" Then
                Throw New Exception("Estante inválida")
            End If
            For Each b As Button In flpEstante.Controls
                If b.Tag = codEstante Then
                    b.BackColor = selected_color
                Else
                    b.BackColor = SystemColors.Control
                End If
            Next

            carregaPosicao(codArmazem, codEstante)
            codPosicao = lstPosicao.Find(Function(x) x = posicao)
            If codPosicao = "" Then
                Throw New Exception("Posição inválida")
            End If
            For Each b As Button In flpPosicao.Controls
                If b.Tag = codPosicao Then
                    b.BackColor = selected_color
                Else
                    b.BackColor = SystemColors.Control
                End If
            Next

            carregaNivel(codArmazem, codEstante, codPosicao)
            codNivel = lstNivel.Find(Function(x) x = nivel)
            If codNivel = "" Then
                Throw New Exception("Nivel inválido")
            End If
            For Each b As Button In flpNivel.Controls
                If b.Tag = codNivel Then
                    b.BackColor = selected_color
                Else
                    b.BackColor = SystemColors.Control
                End If
            Next
            retorno = True

        Catch ex As Exception
            ' Any failure at any level ends here: the message shows the exception text, the box is
            ' emptied and the warehouses are reloaded, which clears every code.
            MsgBox("Erro ao ler localização." + vbNewLine + "ERROR: " + ex.Message, MsgBoxStyle.Critical, "BE TRACE")
            txtLocalizacao.Text = ""
            carregaArmazens()
            retorno = False
        End Try
        Return retorno
    End Function
#End Region

End Class
