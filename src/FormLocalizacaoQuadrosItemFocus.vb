' A form for adding, editing or soft-deleting one row of Tbl_LocalizacaoQuadros, which stores a
' client, a drawing code, a frame count, a shelf number and production/sample flags. On load, two
' combo boxes are filled from View_Clientes: one shows client codes, the other names, and both
' carry the client code as the item Id. Changing or leaving one combo re-selects the matching item
' in the other through that shared Id. Saving validates the pair and the text fields, then runs
' either an INSERT or an UPDATE according to isAdicionar.
Imports System.Data.SqlClient
Public Class FormLocalizacaoQuadrosItemFocus

    ''' <summary>
    ''' Chooses INSERT (True) or UPDATE (False) in btnGuardar_Click, and which success message is
    ''' shown.
    ''' </summary>
    Public isAdicionar As Boolean
    ''' <summary>
    ''' IntId of the row targeted by the UPDATE and by the soft delete; the INSERT ignores it.
    ''' </summary>
    Public editId As Integer
    '------------------------------------------------------------ Botões---------------------------------------------------------------

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------Combo Box Codigo e Nome do Cliente---------------------------------------------------------------

    ' Event handler for code selection change
    Private Sub cbCodCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCodCliente.SelectedIndexChanged
        ' Fires on every index change, including the ones UpdateCodeFromName causes when it
        ' selects the item whose Id matches.
        UpdateNameFromCode()
    End Sub

    ' Event handler for name selection change
    Private Sub cbNomeCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbNomeCliente.SelectedIndexChanged
        UpdateCodeFromName()
    End Sub


    Private Sub FormLocalizacaoQuadrosItemFocus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Populate ComboBoxes with database data
        'codigo cliente
        Dim dataTableCodigo As New DataTable()
        dataTableCodigo = GetClientes("ClienteCodigo")

        For Each row As DataRow In dataTableCodigo.Rows
            ' Code items use the code both as shown value and as Id, and CInt expects
            ' ClienteCodigo to be numeric.
            Dim item As New ComboboxItem(row("ClienteCodigo"), CInt(row("ClienteCodigo")))
            cbCodCliente.Items.Add(item)
        Next
        'nome cliente
        dataTableCodigo = GetClientes("ClienteNome")

        For Each row As DataRow In dataTableCodigo.Rows
            ' Name items also take the client code as Id, which is what links an item here to its
            ' item in cbCodCliente.
            Dim item As New ComboboxItem(row("ClienteNome"), CInt(row("ClienteCodigo")))
            cbNomeCliente.Items.Add(item)
        Next
    End Sub
    '------------------------------------------------------------Validar se Campos Vazios---------------------------------------------------------------

    Public Function IsNullOrWhiteSpace(input As String) As Boolean
        Return String.IsNullOrWhiteSpace(input)
    End Function
    '------------------------------------------------------------Guardar Dados---------------------------------------------------------------

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Text is read rather than SelectedItem, so typed values are what get stored.
        Dim codCliente = cbCodCliente.Text.ToString
        Dim nomeCliente = cbNomeCliente.Text.ToString
        ' Blanking both values makes the empty-field check below reject the save whenever it gets
        ' that far.
        If TextMatchesItem(cbCodCliente) = False And TextMatchesItem(cbNomeCliente) = True Then
            codCliente = ""
            nomeCliente = ""
        End If
        ' Runs before the empty-field check, so a missing selection in either combo shows the
        ' mismatch error instead of the warning.
        If SelectedIdsMatch(cbCodCliente, cbNomeCliente) = False Then
            MessageBox.Show("O Código de Cliente não corresponde com o nome do Cliente", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim codDesenho As String = txtCodDesenho.Text
        Dim numQuadros As String = txtNumQuadros.Text
        Dim numEstante As String = txtNumEstante.Text

        ' All five values are required; a value made of spaces only counts as empty.
        If IsNullOrWhiteSpace(codCliente) = True Or IsNullOrWhiteSpace(nomeCliente) = True Or IsNullOrWhiteSpace(codDesenho) = True Or IsNullOrWhiteSpace(numQuadros) = True Or IsNullOrWhiteSpace(numEstante) = True Then
            MessageBox.Show("Existem campos por preencher", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The radio buttons become 0/1 literals. For example, with Produção checked and
            ' Amostras not, the SQL ends with "1, 0".
            Dim bitProd As Integer = 0
            If rbProducao.Checked Then
                bitProd = 1
            End If

            Dim bitAmost As Integer = 0
            If rbAmostras.Checked Then
                bitAmost = 1
            End If

            Dim sql As String = ""

            If isAdicionar Then
                ' dtmData is set from the server clock with GETDATE(), so only the insert records
                ' a date.
                sql = "INSERT INTO Tbl_LocalizacaoQuadros (dtmData, strCliente, strCodCliente, strCodDesenho, strNumQuadros, strNumEstante, BitProducao, BitAmostras) VALUES (GETDATE(), @strCliente, @strCodCliente, @strCodDesenho, @strNumQuadros, @strNumEstante, " & bitProd.ToString & ", " & bitAmost.ToString & ")"
            Else
                ' The update leaves dtmData untouched and targets the single row whose IntId
                ' equals editId.
                sql = "UPDATE Tbl_LocalizacaoQuadros SET strCliente = @strCliente, strCodCliente = @strCodCliente, strCodDesenho = @strCodDesenho, strNumQuadros = @strNumQuadros, strNumEstante=@strNumEstante, BitProducao = " & bitProd.ToString & ", BitAmostras =" & bitAmost.ToString & " WHERE IntId = " & editId.ToString
            End If

            Dim cConnector As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim cSqlCommand As New SqlClient.SqlCommand
            cSqlCommand.Connection = cConnector
            cSqlCommand.CommandText = sql
            ' These names must match the placeholders in both SQL texts, since one parameter set
            ' serves either statement.
            cSqlCommand.Parameters.AddWithValue("@strCliente", nomeCliente)
            cSqlCommand.Parameters.AddWithValue("@strCodCliente", codCliente)
            cSqlCommand.Parameters.AddWithValue("@strCodDesenho", codDesenho)
            cSqlCommand.Parameters.AddWithValue("@strNumQuadros", numQuadros)
            cSqlCommand.Parameters.AddWithValue("@strNumEstante", numEstante)

            Try
                cConnector.Open()
                cSqlCommand.ExecuteNonQuery()
                If isAdicionar Then
                    MessageBox.Show("Registo adicionado com sucesso", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Registo alterado com sucesso", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            Finally
                cConnector.Close()
            End Try
            Me.Close()
        End If

    End Sub
    '------------------------------------------------------------Eliminar Dados---------------------------------------------------------------
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        'eliminar

        Dim result As DialogResult = MessageBox.Show("Têm a certeza que pretende eliminar este registo? ", "Confirmação", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Verificar o resultado da caixa de diálogo
        If result = DialogResult.Yes Then
            ' A soft delete: the row stays in the table with bitEliminado set to 1.
            Dim sql As String = "UPDATE Tbl_LocalizacaoQuadros SET bitEliminado = 1 WHERE IntId = " & editId.ToString

            Dim cConnector As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim cSqlCommand As New SqlClient.SqlCommand
            cSqlCommand.Connection = cConnector
            cSqlCommand.CommandText = sql

            Try
                cConnector.Open()
                cSqlCommand.ExecuteNonQuery()
                MessageBox.Show("Registo eliminado com sucesso", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Ocorreu um erro ao eliminar registo.", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            Finally
                cConnector.Close()
            End Try
            Me.Close()
        End If

    End Sub

    '------------------------------------------------------------Obter Lista de Clientes---------------------------------------------------------------

    Private Function GetClientes(orderBy As String) As DataTable
        Dim connection As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim command As New SqlClient.SqlCommand
        Dim dataTable As New DataTable()
        command.Connection = connection

        ' orderBy is placed directly after ORDER BY; the form passes only the column names
        ' ClienteCodigo and ClienteNome.
        command.CommandText = "SELECT ClienteCodigo, ClienteNome FROM View_Clientes ORDER BY " & orderBy
        Try
            connection.Open()
            Dim SqlDataReader As SqlDataReader = command.ExecuteReader()

            ' Any exception is reported to the user, and callers then get an empty or partly
            ' filled table, so the combo boxes stay short.
            dataTable.Load(SqlDataReader)
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro ao obter a lista de clientes: " & ex.Message, "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            connection.Close()
        End Try
        Return dataTable
    End Function
    '------------------------------------------------------------Combo Box---------------------------------------------------------------
    Private Sub UpdateNameFromCode()
        Try
            ' Empty text leaves the name combo as it is.
            If cbCodCliente.Text <> "" Then
                ' Typed text must parse as an integer. For example, "42" selects the name item
                ' with Id 42, while "abc" throws and the empty Catch leaves the name selection
                ' unchanged.
                Dim selectedId As Integer = Convert.ToInt32(cbCodCliente.Text)
                Dim found As Boolean = False

                For Each item As ComboboxItem In cbNomeCliente.Items
                    If item.Id = selectedId Then
                        cbNomeCliente.SelectedItem = item
                        found = True
                        ' Exit Sub leaves at once, so the found check below is reached only when
                        ' no item matched, and then it clears the selection.
                        Exit Sub ' Stop looping once found
                    End If
                Next

                ' If no match is found, clear the name selection
                If Not found Then
                    cbNomeCliente.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub UpdateCodeFromName()
        Try
            If cbNomeCliente.Text <> "" Then
                ' If the text was typed without an item being selected, SelectedItem is Nothing,
                ' so reading Id throws and the empty Catch leaves the code combo unchanged.
                Dim selectedId As String = CType(cbNomeCliente.SelectedItem, ComboboxItem).Id
                Dim found As Boolean = False

                For Each item As ComboboxItem In cbCodCliente.Items
                    If item.Id = selectedId Then
                        cbCodCliente.SelectedItem = item
                        found = True
                        Exit Sub ' Stop looping once found
                    End If
                Next

                ' If no match is found, clear the code selection
                If Not found Then
                    cbCodCliente.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    '-----------------------------------------------------------------------------------------------------------------------------
    Private Function TextMatchesItem(comboBox As ComboBox) As Boolean
        ' Surrounding spaces are ignored, and empty input counts as no match.
        Dim userInput As String = comboBox.Text.Trim()

        If String.IsNullOrEmpty(userInput) Then
            Return False ' If the text box is empty, there's no match.
        End If

        For Each item As Object In comboBox.Items
            ' This is a case-insensitive substring test on each item's ToString. For example,
            ' input "12" matches an item whose text contains "120".
            If item.ToString().IndexOf(userInput, StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return True ' Match found
            End If
        Next

        Return False ' No match found
    End Function
    Private Function SelectedIdsMatch(comboBox1 As ComboBox, comboBox2 As ComboBox) As Boolean
        ' Both combos need an actual selection, and the ids must be equal. For example, code item
        ' 42 paired with a name item carrying Id 42 returns True.
        If comboBox1.SelectedItem IsNot Nothing AndAlso comboBox2.SelectedItem IsNot Nothing Then
            Dim item1 As ComboboxItem = CType(comboBox1.SelectedItem, ComboboxItem)
            Dim item2 As ComboboxItem = CType(comboBox2.SelectedItem, ComboboxItem)

            Dim id1 As Integer = item1.Id
            Dim id2 As Integer = item2.Id

            Return id1 = id2
        Else
            Return False ' One or both items are not selected
        End If
    End Function

    Private Sub cbCodCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles cbCodCliente.KeyDown
        ' Enter or Tab confirms a typed code without waiting for the index to change.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            UpdateNameFromCode()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the field syncs the name as well, so a typed code is matched even when no key
    ''' confirmed it.
    ''' </summary>
    Private Sub cbCodCliente_Leave(sender As Object, e As EventArgs) Handles cbCodCliente.Leave
        UpdateNameFromCode()
    End Sub

End Class
