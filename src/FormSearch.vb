''' <summary>
''' Search dialog of the touch screens: tipo 10 lists the machines, any other tipo (1) the ERP
''' articles. valor, the caller's current code, starts selected. The code picked is returned in
''' cod with DialogResult OK. With teclado the filter is typed on the on-screen keyboard.
''' </summary>
Public Class FormSearch

    Public cod As String = String.Empty
    Private ReadOnly usaTeclado As Boolean

    Public Sub New(tipo As Integer, valor As Object, teclado As Boolean)
        InitializeComponent()
        usaTeclado = teclado
        Dim lista As DataTable
        If tipo = 10 Then
            Me.Text = "Procurar Máquina"
            lista = Class_RstMaquina.getLista(0)
        Else
            Me.Text = "Procurar Artigo"
            lista = Class_RstArtigo.GetLista(False)
        End If
        For Each r As DataRow In lista.Rows
            DataGridViewLista.Rows.Add(r("Codigo").ToString, r("Descricao").ToString)
        Next
        For Each linha As DataGridViewRow In DataGridViewLista.Rows
            If CStr(linha.Cells("Codigo").Value) = Convert.ToString(valor) Then DataGridViewLista.CurrentCell = linha.Cells("Codigo")
        Next
    End Sub

    ''' <summary>
    ''' Shows only the rows with texto in some cell (any case) and selects the first of them.
    ''' </summary>
    Friend Shared Sub FiltraLinhas(grelha As DataGridView, texto As String)
        grelha.CurrentCell = Nothing
        Dim primeira As DataGridViewRow = Nothing
        For Each linha As DataGridViewRow In grelha.Rows
            linha.Visible = texto = "" OrElse linha.Cells.Cast(Of DataGridViewCell).Any(Function(c) Convert.ToString(c.Value).IndexOf(texto, StringComparison.CurrentCultureIgnoreCase) >= 0)
            If linha.Visible AndAlso primeira Is Nothing Then primeira = linha
        Next
        If primeira IsNot Nothing Then grelha.CurrentCell = primeira.Cells(0)
    End Sub

    Private Sub TextBoxFiltro_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFiltro.TextChanged
        FiltraLinhas(DataGridViewLista, TextBoxFiltro.Text)
    End Sub

    Private Sub TextBoxFiltro_Click(sender As Object, e As EventArgs) Handles TextBoxFiltro.Click
        If usaTeclado Then
            Dim filtro As Object = TextBoxFiltro
            Class_RstGlobais.callTeclado(filtro, False)
        End If
    End Sub

    Private Sub DataGridViewLista_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewLista.CellDoubleClick
        If e.RowIndex >= 0 Then ButtonOK.PerformClick()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If DataGridViewLista.CurrentRow Is Nothing Then Exit Sub
        cod = DataGridViewLista.CurrentRow.Cells("Codigo").Value
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
