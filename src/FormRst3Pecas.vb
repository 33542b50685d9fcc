' Loads a drawing for the current client, article and background colour into a Windows Forms
' screen, fills the size grids for that drawing, and switches the drawing fields between an
' editable and a locked state. CarregaDesenho is the entry point. It fills the client-reference
' list, reads the best matching drawing row, builds the composite code in LabelRstCodDesenho and
' refreshes both size grids. It then either unlocks the fields or hands over to
' CarregaDesenhoByRef, which reads again by exact reference and colour and decides on locking.
' Every query opens its own connection from the shared conexao string and closes it in Finally.
' The size grids read LabelRstCodDesenho and ComboBoxRefCli, so those must be set before the grids
' load, and the Limpa routines clear in nested scope, widest first.
Imports BETRACEDLL.Class_RstGlobais
Imports System.Data.SqlClient

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    '#######################################
    '                DESENHO              '
    '#######################################

    Private Sub CarregaDesenho()

        ' The abbreviation from GetAbrevCor is used both as the query colour and as the last
        ' segment of the composite code.
        Dim StrCodCorAbrv As String = ""
        ' Stays "00" unless a matched row supplies a colour; "00" at the end of the method means
        ' the fields are unlocked rather than loaded by reference.
        Dim StrCodCor As String = "00"
        Dim myConnection2 As New SqlConnection(conexao)

        'Preenche Combobox de referencias cliente para o desenho atual
        CarregaReferencias()

        'Carrega Codigo Desenho
        StrCodCorAbrv = GetAbrevCor(ComboBoxCorFundo.Text)

        ' CarregaReferencias has already refilled the reference combo before this query, so the
        ' combo's list reflects the current drawing even when no row matches below.
        Try
            Dim strSelect As String = ""
            myConnection2.Open()
            ' The query accepts rows for this article or with no article, and for this colour or
            ' the generic colour '00'. The ORDER BY puts exact-colour rows first, so the single
            ' Read below takes the colour-specific row when one exists and falls back to a '00'
            ' row otherwise. For example, colour "AZ" with rows for both "AZ" and "00" loads the
            ' "AZ" row.
            Dim comm1 As SqlCommand = New SqlCommand("select * from View_ListaDesenhos_Artigo where StrCodDesenho = @CodDesenho and StrCodCliente = @CodCliente and (StrCodArtigo = @CodArtigo or StrCodArtigo is null) and (StrCodCor = @CodCor or StrCodCor = '00') order by case when StrCodCor = @CodCor then 0 else 1 end", myConnection2)
            comm1.Parameters.AddWithValue("@CodDesenho", Me.ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@CodCliente", Me.LabelCodCliente.Text)
            comm1.Parameters.AddWithValue("@CodArtigo", Me.ComboBox_ArtigoCodigo.Text)
            comm1.Parameters.AddWithValue("@CodCor", StrCodCorAbrv)
            Dim reader1 As SqlDataReader = comm1.ExecuteReader()

            ' When no row matches, the else branch clears the fields but still shows the image and
            ' a composite code with the default id 1.
            If reader1.HasRows Then
                'Preenche Textboxes
                Dim IntIdArtigoCliente As Integer
                reader1.Read()
                ' Each column sits in its own Try, because CStr on a DBNull value throws; one null
                ' or wrongly typed column only falls back for that field. An unreadable
                ' StrCodDesenho clears and reopens the drawing data, yet the remaining columns are
                ' still read.
                Try
                    Dim DescricaoDesenho = CStr(reader1("StrCodDesenho"))
                Catch ex As Exception
                    Me.LimpaDesenhoRef()
                    Me.DesbloqueiaDesenho()
                    Me.TextBoxDescDesenho.Focus()
                End Try
                Try
                    TextBoxDescDesenho.Text = CStr(reader1("StrDescricaoDesenho"))
                Catch ex As Exception
                End Try
                Try
                    TextBoxObsDesenho.Text = CStr(reader1("StrObs"))
                Catch ex As Exception
                End Try
                Try
                    TextBoxQtdPecasHora.Text = CStr(reader1("IntQtdPecasHora"))
                Catch ex As Exception
                    TextBoxQtdPecasHora.Text = CStr(0)
                End Try
                Try
                    ' This overwrites the reference chosen in the combo with the one stored on the
                    ' matched row; both size queries below filter on this value.
                    ComboBoxRefCli.Text = CStr(reader1("StrCodArtigoCliente"))
                Catch ex As Exception
                    ComboBoxRefCli.Text = ""
                End Try
                Try
                    PictureBoxDesenho.ImageLocation = getImageLocation(ComboBoxCodDesenho.Text)
                    PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
                Catch ex As Exception
                    PictureBoxDesenho.Image = PictureBoxDesenho.ErrorImage
                End Try
                Try
                    ' 1 is the fallback id, the same value used in the ".1." code when no row is
                    ' found.
                    IntIdArtigoCliente = CInt(reader1("IntIdArtigoCliente"))
                Catch ex As Exception
                    IntIdArtigoCliente = 1
                End Try
                Try
                    ' A null colour leaves StrCodCor at "00", which later unlocks the fields.
                    StrCodCor = CStr(reader1("StrCodCor"))
                Catch ex As Exception
                End Try
                Try
                    TextBoxVelocidadeEstufa.Text = CStr(reader1("IntVelocidadeEstufa"))
                Catch ex As Exception
                    TextBoxVelocidadeEstufa.Text = "0"
                End Try
                Try
                    TextBoxTempEstufa.Text = CStr(reader1("FltTempEstufa"))
                Catch ex As Exception
                    TextBoxTempEstufa.Text = "0"
                End Try
                Try
                    ' The composite code is drawing.id.colour; drawing "D100", id 4 and
                    ' abbreviation "AZ" give "D100.4.AZ". It must be set before
                    ' CarregaListaTamanhos, which prefixes every interval with this label.
                    LabelRstCodDesenho.Text = Me.ComboBoxCodDesenho.Text & "." & IntIdArtigoCliente & "." & StrCodCorAbrv
                    CarregaListagemTamanhos()
                    Me.CarregaListaTamanhos()
                Catch ex As Exception
                End Try
                Me.Refresh()

            Else
                LimpaDesenhoRef()
                Try
                    PictureBoxDesenho.ImageLocation = getImageLocation(ComboBoxCodDesenho.Text)
                    PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
                Catch ex As Exception
                    PictureBoxDesenho.Image = PictureBoxDesenho.ErrorImage
                End Try
                Try
                    LabelRstCodDesenho.Text = Me.ComboBoxCodDesenho.Text & ".1." & StrCodCorAbrv
                Catch ex As Exception
                End Try
            End If
            reader1.Close()
        Catch ex As Exception
            ' Any failure while opening or reading clears the reference, the data fields and the
            ' composite code, then reports the error; the lock decision below still runs.
            LimpaDesenhoRef()
            LabelRstCodDesenho.Text = ""
            MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
        Finally
            myConnection2.Close()
        End Try

        'Carrega os dados desenho Referencia
        If Me.ComboBoxRefCli.Text = "" Then
            ' Without a reference, or with only the generic '00' colour, the fields stay editable;
            ' only a colour-specific row with a reference goes on to the lookup by reference.
            Me.DesbloqueiaDesenho()
        ElseIf StrCodCor = "00" Then
            Me.DesbloqueiaDesenho()
        Else
            Me.CarregaDesenhoByRef()
        End If
        ' Runs on every path, including after a load error.
        CarregaTamanhoAmostra()
    End Sub

    ''' <summary>
    ''' Reads the drawing again from View_ListaDesenhos with exact matches on reference and colour,
    ''' with no article filter and no '00' fallback, and refills the same fields. It then locks the
    ''' drawing only when the reference belongs to the current article.
    ''' </summary>
    Private Sub CarregaDesenhoByRef()
        Dim myConnection2 As New SqlConnection(conexao)
        ' As in CarregaDesenho, "00" survives when no row is found, so the fields end unlocked.
        Dim StrCodCor As String = "00"
        Try
            Dim strSelect As String = ""
            myConnection2.Open()
            Dim comm1 As SqlCommand = New SqlCommand("select * from View_ListaDesenhos where StrCodDesenho = @CodDesenho and StrCodCliente = @CodCliente and StrCodArtigoCliente = @CodArtigoCliente and StrCodCor = @CodCor", myConnection2)
            comm1.Parameters.AddWithValue("@CodDesenho", Me.ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@CodCliente", Me.LabelCodCliente.Text)
            comm1.Parameters.AddWithValue("@CodArtigoCliente", Me.ComboBoxRefCli.Text)
            comm1.Parameters.AddWithValue("@CodCor", GetAbrevCor(ComboBoxCorFundo.Text))
            Dim reader1 As SqlDataReader = comm1.ExecuteReader()
            'Preenche Textboxes
            If reader1.HasRows Then
                reader1.Read()
                Dim IntIdArtigoCliente As Integer
                'Preenche Textboxes
                Try
                    Dim DescricaoDesenho = CStr(reader1("StrCodDesenho"))
                Catch ex As Exception
                    ' Unlike CarregaDesenho, this path keeps the reference combo and clears only
                    ' the data fields.
                    LimpaDadosDesenho()
                    Me.DesbloqueiaDesenho()
                    Me.TextBoxDescDesenho.Focus()
                End Try
                Try
                    TextBoxDescDesenho.Text = CStr(reader1("StrDescricaoDesenho"))
                Catch ex As Exception

                End Try
                Try
                    TextBoxObsDesenho.Text = CStr(reader1("StrObs"))
                Catch ex As Exception
                End Try
                Try
                    TextBoxQtdPecasHora.Text = CStr(reader1("IntQtdPecasHora"))
                Catch ex As Exception
                    TextBoxQtdPecasHora.Text = CStr(0)
                End Try
                Try
                    ' A null column leaves the combo holding the reference that was used in the
                    ' query.
                    ComboBoxRefCli.Text = CStr(reader1("StrCodArtigoCliente"))
                Catch ex As Exception

                End Try
                Try
                    PictureBoxDesenho.ImageLocation = getImageLocation(ComboBoxCodDesenho.Text)
                    PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
                Catch ex As Exception
                    PictureBoxDesenho.Image = PictureBoxDesenho.ErrorImage
                End Try
                Try
                    IntIdArtigoCliente = CInt(reader1("IntIdArtigoCliente"))
                Catch ex As Exception
                    IntIdArtigoCliente = 1
                End Try
                Try
                    StrCodCor = CStr(reader1("StrCodCor"))
                Catch ex As Exception
                End Try
                Try
                    TextBoxVelocidadeEstufa.Text = CStr(reader1("IntVelocidadeEstufa"))
                Catch ex As Exception
                    TextBoxVelocidadeEstufa.Text = "0"
                End Try
                Try
                    TextBoxTempEstufa.Text = CStr(reader1("FltTempEstufa"))
                Catch ex As Exception
                    TextBoxTempEstufa.Text = "0"
                End Try
                Try
                    Dim StrCodCorAbrv As String = GetAbrevCor(ComboBoxCorFundo.Text)
                    ' Same drawing.id.colour layout as CarregaDesenho; when no row is found the
                    ' label keeps whatever CarregaDesenho wrote.
                    LabelRstCodDesenho.Text = Me.ComboBoxCodDesenho.Text & "." & IntIdArtigoCliente & "." & StrCodCorAbrv
                Catch ex As Exception

                End Try
                Me.Refresh()
            End If
            reader1.Close()
        Catch ex As Exception
            ' An error clears only the data fields; the lock decision below still runs, normally
            ' with StrCodCor still "00".
            LimpaDadosDesenho()
            MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
        Finally
            myConnection2.Close()
        End Try
        'Carrega os dados desenho Referencia
        If Me.ComboBoxRefCli.Text = "" Then
            Me.DesbloqueiaDesenho()
        ElseIf StrCodCor = "00" Then
            Me.DesbloqueiaDesenho()
        Else
            Dim o_Peca As New Obj_Pecas
            Dim ListaRefCliente As New List(Of String)
            ' VerificaReferenciasArtigo receives the article code and the empty list. The drawing
            ' is locked only when the call returns True and the list it leaves contains the
            ' current reference as an exact string match; a False result or an absent reference
            ' leaves the fields editable.
            If o_Peca.VerificaReferenciasArtigo(Me.ComboBox_ArtigoCodigo.Text, ListaRefCliente) Then
                Dim CompRefCliente As String = Me.ComboBoxRefCli.Text
                Dim blnExiste As Boolean = False
                ' An empty list skips the search, so blnExiste stays False and the drawing is
                ' unlocked.
                If ListaRefCliente.Count > 0 Then
                    For Each REfCliente As String In ListaRefCliente
                        If CompRefCliente = REfCliente Then
                            blnExiste = True
                            Exit For
                        End If
                    Next
                End If
                If Not blnExiste Then
                    Me.DesbloqueiaDesenho()
                Else
                    Me.BloqueiaDesenho()
                End If
            Else
                Me.DesbloqueiaDesenho()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the reference combo with the distinct client references recorded for the current
    ''' drawing and client; existing items are cleared first so references from a previous drawing
    ''' never remain.
    ''' </summary>
    Private Sub CarregaReferencias()
        Dim myConnection1 As New SqlConnection(conexao)
        Me.ComboBoxRefCli.Items.Clear()
        ' Errors here are not reported; the combo is simply left empty or partly filled.
        Try
            Dim strSelect As String = ""
            myConnection1.Open()
            Dim comm1 As SqlCommand = New SqlCommand("select Distinct StrCodArtigoCliente from View_ListaDesenhos where StrCodDesenho = @CodDesenho and StrCodCliente = @CodCliente", myConnection1)
            comm1.Parameters.AddWithValue("@CodDesenho", Me.ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@CodCliente", Me.LabelCodCliente.Text)
            Dim reader1 As SqlDataReader = comm1.ExecuteReader()
            'Preenche Combo Desenho 
            If reader1.HasRows Then
                Do
                    ' The outer Do loop walks any further result sets, and this single SELECT
                    ' yields one, so it runs once. A null reference is skipped by the empty Catch
                    ' instead of being added.
                    While reader1.Read
                        Dim StrCodArtCliente As String = ""
                        Try
                            StrCodArtCliente = CStr(reader1("StrCodArtigoCliente"))
                            ComboBoxRefCli.Items.Add(StrCodArtCliente)
                        Catch ex As Exception
                        End Try
                    End While
                Loop While reader1.NextResult()
                reader1.Close()
            End If
        Catch ex As Exception
        Finally
            myConnection1.Close()
        End Try
    End Sub

    '#######################################
    '               TAMANHOS              '
    '#######################################

    Private Sub CarregaListaTamanhos()
        Dim myConnection4 As New SqlConnection(conexao)
        ' Setting ColumnCount to 4 after clearing the rows also drops the "Eliminar" button column
        ' added at the end of the previous call. Each call therefore ends with exactly one button
        ' column after the four text columns.
        Me.DataGridViewDelTamanhos.Rows.Clear()
        Me.DataGridViewDelTamanhos.ColumnCount = 4

        Try
            myConnection4.Open()
            ' LIKE with @CodPeca + '%' keeps sub-articles whose code starts with the piece code;
            ' BitEliminado IS NULL leaves out rows marked as deleted.
            Dim comm4 As SqlCommand = New SqlCommand("SELECT [StrCodSubArtigo],[StrCodTamanho],[StrCodTpPeca] FROM [T99_0204_SubArtTam] WHERE [StrCodSubArtigo] Like @CodPeca + '%' AND [StrCodDesenho] = @CodDesenho AND [StrCodArtigoCliente] = @CodArtigoCliente AND [BitEliminado] IS NULL", myConnection4)
            comm4.Parameters.AddWithValue("@CodPeca", Me.LabelCodPeca.Text)
            comm4.Parameters.AddWithValue("@CodDesenho", ComboBoxCodDesenho.Text)
            comm4.Parameters.AddWithValue("@CodArtigoCliente", ComboBoxRefCli.Text)
            Dim reader4 As SqlDataReader = comm4.ExecuteReader()
            Do
                While reader4.Read
                    ' Reset for each row; if a cast fails, that field and any read after it stay
                    ' empty, and the row is still added.
                    Dim StrCodSubart As String = ""
                    Dim StrCodTam As String = ""
                    Dim StrCodTipoPec As String = ""
                    Try
                        StrCodSubart = CStr(reader4("StrCodSubArtigo"))
                        StrCodTam = CStr(reader4("StrCodTamanho"))
                        StrCodTipoPec = CStr(reader4("StrCodTpPeca"))
                    Catch ex As Exception
                    End Try
                    ' The interval is the composite drawing code plus the last five characters of
                    ' the sub-article code. Label "D100.4.AZ" and a sub-article ending in ".M.01"
                    ' give "D100.4.AZ.M.01". Right returns the whole string when it is shorter
                    ' than five characters.
                    Dim StrInterval As String = Me.LabelRstCodDesenho.Text & Microsoft.VisualBasic.Strings.Right(StrCodSubart, 5)
                    ' The four values fill the four text columns in order; the button column is
                    ' appended only after the loop.
                    Me.DataGridViewDelTamanhos.Rows.Add(StrCodSubart, StrInterval, StrCodTam, StrCodTipoPec)
                End While
            Loop While reader4.NextResult()
            reader4.Close()
        Catch ex As Exception
            ' Failures in the size lists are shown to the user, as are those of the drawing
            ' loaders.
            MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
        Finally
            myConnection4.Close()
        End Try

        ' Added after the rows so that every existing row gains a button cell;
        ' UseColumnTextForButtonValue makes each button show "X".
        Dim Btn = New DataGridViewButtonColumn
        Me.DataGridViewDelTamanhos.Columns.Add(Btn)
        Btn.HeaderText = "Eliminar"
        Btn.Text = "X"
        Btn.Name = "btn"
        Btn.UseColumnTextForButtonValue = True
        Me.DataGridViewDelTamanhos.Refresh()
    End Sub

    ''' <summary>
    ''' Marks which size cells of DataGridViewTamanhos already have an active sub-article for this
    ''' piece, drawing and reference. Every cell is first reset to unchecked and white, then
    ''' matching cells turn checked and light green.
    ''' </summary>
    Private Sub CarregaListagemTamanhos()
        Dim myConnection3 As New SqlConnection(conexao)

        ' Both bounds are fixed before the query and are zero-based upper limits, so an empty grid
        ' gives -1 and the loops do nothing.
        Dim columns As Integer = Me.DataGridViewTamanhos.Columns.Count() - 1
        Dim rows As Integer = Me.DataGridViewTamanhos.Rows.Count() - 1
        For i As Integer = 0 To columns
            For j As Integer = 0 To rows
                Me.DataGridViewTamanhos.Rows(j).Cells(i).Value = False
                Me.DataGridViewTamanhos.Rows(j).Cells(i).Style.BackColor = Color.White
                Me.DataGridViewTamanhos.Rows(j).Cells(i).Style.SelectionBackColor = Color.White
            Next
        Next

        Try
            myConnection3.Open()
            Dim comm4 As SqlCommand = New SqlCommand("SELECT [StrCodSubArtigo] FROM [T99_0204_SubArtTam] WHERE [StrCodSubArtigo] Like @CodPeca + '%' AND [StrCodDesenho] = @CodDesenho AND [StrCodArtigoCliente] = @CodArtigoCliente AND [BitEliminado] IS NULL", myConnection3)
            comm4.Parameters.AddWithValue("@CodPeca", Me.LabelCodPeca.Text)
            comm4.Parameters.AddWithValue("@CodDesenho", ComboBoxCodDesenho.Text)
            comm4.Parameters.AddWithValue("@CodArtigoCliente", ComboBoxRefCli.Text)
            Dim reader4 As SqlDataReader = comm4.ExecuteReader()
            Do
                While reader4.Read
                    Dim StrCodSubart As String = ""
                    Try
                        StrCodSubart = CStr(reader4("StrCodSubArtigo"))
                    Catch ex As Exception
                    End Try
                    For i As Integer = 0 To columns
                        For j As Integer = 0 To rows
                            ' A cell matches when the last four characters of the sub-article code
                            ' equal the column name, a dot and the row header's Tag. Column "M"
                            ' with Tag "01" matches a code ending "M.01", and each record is
                            ' checked against every cell.
                            If Microsoft.VisualBasic.Strings.Right(StrCodSubart, 4) = Me.DataGridViewTamanhos.Columns.Item(i).Name & "." & Me.DataGridViewTamanhos.Rows(j).HeaderCell.Tag Then
                                Me.DataGridViewTamanhos.Rows(j).Cells(i).Value = True
                                Me.DataGridViewTamanhos.Rows(j).Cells(i).Style.BackColor = Color.LightGreen
                                Me.DataGridViewTamanhos.Rows(j).Cells(i).Style.SelectionBackColor = Color.LightGreen
                            End If
                        Next
                    Next
                End While
            Loop While reader4.NextResult()
            reader4.Close()
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
        Finally
            myConnection3.Close()
        End Try
        Me.DataGridViewTamanhos.Refresh()
    End Sub

    ''' <summary>
    ''' Appends one row per record in T04_Tamanhos holding the size code and an unchecked box. It
    ''' does not clear existing rows first, so a second call duplicates the list.
    ''' </summary>
    Private Sub carregaListegemTamanhosPadrao()
        Dim myConnection5 As New SqlConnection(conexao)
        Try
            Dim StrCodTamanho As String = String.Empty
            Dim BolCheck As Boolean = False
            myConnection5.Open()
            Dim comm5 As SqlCommand = New SqlCommand("select * from T04_Tamanhos ", myConnection5)
            Dim Reader5 As SqlDataReader = comm5.ExecuteReader()
            Do
                While Reader5.Read
                    Try
                        ' StrCodTamanho is declared outside the loop, so a failed read repeats the
                        ' previous row's code instead of leaving it empty.
                        BolCheck = False
                        StrCodTamanho = CStr(Reader5("StrCodTamanho"))
                    Catch ex As Exception
                    End Try
                    Me.DataGridViewTamanhos.Rows.Add(StrCodTamanho, BolCheck)
                    ' Count - 2 addresses the row just added only while the grid keeps its empty
                    ' new row as the last row.
                    DataGridViewTamanhos.Rows(DataGridViewTamanhos.Rows.Count - 2).Cells("Tam").ReadOnly = True 'Make Coloumn ReadOnly
                End While
            Loop While Reader5.NextResult()
            Reader5.Close()
        Catch ex As Exception
        Finally
            myConnection5.Close()
        End Try

    End Sub

    '#######################################
    '                FUNÇÕES              '
    '#######################################

    Private Sub BloquearAcessoArtigo()
        ' Disables the sub-article fields and shows Panel1; DesbloquearAcessoArtigo reverses each
        ' of these settings, so the two must change together.
        TextBoxSubArtigoMaterial.Enabled = False
        TextBox_SubArtigoDescricao.Enabled = False
        TextBox_SubArtigoObs.Enabled = False
        TextBox_SubArtigoObs.Enabled = False
        TextBox_SubArtigoDescricao.Enabled = False
        CheckBox_ArtigoConcluido.Enabled = False
        ComboBoxTpTamanhos.Enabled = False
        Me.Panel1.Visible = True
    End Sub

    Private Sub DesbloquearAcessoArtigo()
        TextBoxSubArtigoMaterial.Enabled = True
        TextBox_SubArtigoDescricao.Enabled = True
        TextBox_SubArtigoObs.Enabled = True
        TextBox_SubArtigoObs.Enabled = True
        TextBox_SubArtigoDescricao.Enabled = True
        CheckBox_ArtigoConcluido.Enabled = True
        ComboBoxTpTamanhos.Enabled = True
        Me.Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Unlocked state: text fields editable, Button7 enabled and Button2 disabled, and the size
    ''' grid and its check controls disabled or hidden. BloqueiaDesenho sets the opposite value for
    ''' each of these controls.
    ''' </summary>
    Private Sub DesbloqueiaDesenho()
        Me.TextBoxDescDesenho.Enabled = True
        Me.TextBoxObsDesenho.Enabled = True
        Me.ComboBoxCodDesenho.Focus()
        Me.Button7.Enabled = True
        Me.Button2.Enabled = False
        Me.TextBoxTempEstufa.Enabled = True
        Me.TextBoxVelocidadeEstufa.Enabled = True
        Me.Button11.Visible = False
        ' The size grid can only be edited for a drawing locked by reference.
        Me.DataGridViewTamanhos.Enabled = False
        Me.ButtonCheck.Visible = False
        Me.ButtonUncheck.Visible = False
        Me.CheckBox3.Visible = False
        ' CheckBox3 is unchecked in both the locked and unlocked states, so it never carries over
        ' between drawings. Unchecking it disables the pieces-per-hour box, so that box is enabled
        ' after it.
        Me.CheckBox3.Checked = False
        Me.TextBoxQtdPecasHora.Enabled = True
    End Sub

    ''' <summary>
    ''' Reached only from CarregaDesenhoByRef, when the reference is among the article's references.
    ''' </summary>
    Private Sub BloqueiaDesenho()
        Me.TextBoxDescDesenho.Enabled = False
        Me.TextBoxObsDesenho.Enabled = False
        Me.TextBoxQtdPecasHora.Enabled = False
        Me.Button7.Enabled = False
        Me.Button2.Enabled = True
        Me.TextBoxTempEstufa.Enabled = False
        Me.TextBoxVelocidadeEstufa.Enabled = False
        Me.Button11.Visible = True
        Me.DataGridViewTamanhos.Enabled = True
        Me.ButtonCheck.Visible = True
        Me.ButtonUncheck.Visible = True
        Me.CheckBox3.Visible = True
        Me.CheckBox3.Checked = False
    End Sub

    ''' <summary>
    ''' Widest clear: drawing code, composite label, picture and sample sizes, then the reference
    ''' and data through LimpaDesenhoRef.
    ''' </summary>
    Private Sub LimpaDesenho()
        Me.ComboBoxCodDesenho.Text = ""
        Me.LabelRstCodDesenho.Text = ""
        Me.PictureBoxDesenho.Image = PictureBoxDesenho.InitialImage
        Me.TextBoxAlturaAmo.Text = ""
        Me.TextBoxLarguraAmo.Text = ""
        LimpaDesenhoRef()
    End Sub

    Private Sub LimpaDesenhoRef()
        Me.ComboBoxRefCli.Text = ""
        LimpaDadosDesenho()
    End Sub

    ''' <summary>
    ''' Resets to the same defaults the loaders use for missing columns, "0" for quantity,
    ''' temperature and speed. It sets the Button7/Button2 pair as in the unlocked state but leaves
    ''' the text boxes' Enabled settings untouched.
    ''' </summary>
    Private Sub LimpaDadosDesenho()
        TextBoxDescDesenho.Text = ""
        TextBoxObsDesenho.Text = ""
        TextBoxQtdPecasHora.Text = CStr(0)
        TextBoxTempEstufa.Text = "0"
        TextBoxVelocidadeEstufa.Text = "0"
        Me.Button7.Enabled = True
        Me.Button2.Enabled = False
        Me.CheckBox2.Checked = False
    End Sub

    ''' <summary>
    ''' Clears the sub-article inputs and the colour selection, but leaves the composite code label
    ''' and both size grids as they are.
    ''' </summary>
    Private Sub LimpaSubArtigo()
        ComboBoxCorFundo.Text = ""
        ' Clearing SelectedItem after Text drops any selected colour item as well as the typed
        ' text.
        ComboBoxCorFundo.SelectedItem = Nothing
        ComboBoxCodDesenho.Text = ""
        ComboBoxRefCli.Text = ""
        TextBox_SubArtigoDescricao.Text = ""
        TextBox_SubArtigoObs.Text = ""
        ComboBoxCorFundo.Text = ""
        ComboBoxRefCli.Text = ""
        TextBoxSubArtigoMaterial.Text = ""
    End Sub

End Class
