' Loads client data into the sample form's combos and converts decimal text for saving. On load,
' the detail area is cleared, then client codes and client names are filled into two separate
' combos. Picking a code looks up the matching name and fills the year combo with years taken from
' that client's drawing codes. GetDesenho then lists that client's drawings for one year. Each
' query opens and closes its own connection built from Class_RstGlobais.conexao, so nothing is
' shared between calls except the combo contents.
Imports System.Data.SqlClient
Imports BETRACEDLL

Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: the detail fields are cleared before the combos are refilled, and
    ''' CarregaCodCliente also fills the name combo, so both client lists are ready before any
    ''' selection handler can run.
    ''' </summary>
    Private Sub FormSubAmostras_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Para o Dataview o dataset tem de estar cheio para iniciar os componentes 
        LimpaDadosDetalhe()
        CarregaCodCliente()
        CarregaCombos()
    End Sub
    ''' <summary>
    ''' Sub rotina para ir buscar ás textbox que usam "." e adicionar "," para colocar na storedProcedure no final
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReplaceDotsWithCommasFieldsGlobal()
        ' Each field's text is rewritten in place, and every dot is replaced, not only the first,
        ' so "12.5" becomes "12,5" and "1.000.5" becomes "1,000,5".
        TbLarguraMateria.Text = ReplaceDotsWithCommas(TbLarguraMateria.Text)
        TbParImpLarguraImpressao.Text = ReplaceDotsWithCommas(TbParImpLarguraImpressao.Text)
        TbParSubTemperatura.Text = ReplaceDotsWithCommas(TbParSubTemperatura.Text)
        TbParSubVelocidade.Text = ReplaceDotsWithCommas(TbParSubVelocidade.Text)
        TbParSubPressao.Text = ReplaceDotsWithCommas(TbParSubPressao.Text)
        TbConsTintaBlack.Text = ReplaceDotsWithCommas(TbConsTintaBlack.Text)
        TbConsTintaCyan.Text = ReplaceDotsWithCommas(TbConsTintaCyan.Text)
        TbConsTintaMagenta.Text = ReplaceDotsWithCommas(TbConsTintaMagenta.Text)
        TbConsTintaYellow.Text = ReplaceDotsWithCommas(TbConsTintaYellow.Text)
        TbConsCustoConsTinta.Text = ReplaceDotsWithCommas(TbConsCustoConsTinta.Text)
        TbConsCustoConsPapelImp.Text = ReplaceDotsWithCommas(TbConsCustoConsPapelImp.Text)
        TbConsCustoConsPapelProt.Text = ReplaceDotsWithCommas(TbConsCustoConsPapelProt.Text)
        TbConsSimQtdEnc.Text = ReplaceDotsWithCommas(TbConsSimQtdEnc.Text)
        TbConsSimLarguraImp.Text = ReplaceDotsWithCommas(TbConsSimLarguraImp.Text)
    End Sub
    ''' <summary>
    ''' Codes are sorted by code and names by name in separate queries, so the same index in the two
    ''' combos need not be the same client. That is why selection goes through ProcuraNomeCliente
    ''' rather than matching positions.
    ''' </summary>
    Private Sub CarregaCodCliente()
        '*************Carrega CodCliente************
        CbCodCliente.Items.Clear()
        Dim Str As String
        Dim CmdAux As New SqlCommand
        Dim RstAux As SqlDataReader
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Try
            ConAux.Open()
            CmdAux.Connection = ConAux
            Str = "SELECT [intCodigo] FROM [View_ListaClientes] ORDER BY [intCodigo]"
            CmdAux.CommandText = Str
            RstAux = CmdAux.ExecuteReader
            If RstAux.HasRows Then
                Do
                    ' The outer loop walks every result set and the inner loop walks every row, so
                    ' each row adds exactly one item.
                    Do While RstAux.Read
                        Str = ""
                        Try
                            ' The implicit conversion to String throws for a null column, and then
                            ' the empty string set above is added, keeping one item per row.
                            Str = RstAux("intCodigo")
                        Catch ex As Exception
                        End Try
                        CbCodCliente.Items.Add(Str)
                    Loop
                Loop While RstAux.NextResult
                RstAux.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            CmdAux.Dispose()
            ConAux.Close()
        End Try

        'Combo NomeCliente

        CarregaNomeCliente()

    End Sub

    ''' <summary>
    ''' Uses the same read pattern as CarregaCodCliente, and is called only after that method has
    ''' closed its own connection.
    ''' </summary>
    Private Sub CarregaNomeCliente()
        '*************Carrega Nome Cliente************

        CbNomeCliente.Items.Clear()
        Dim Str As String
        Dim CmdAux As New SqlCommand
        Dim RstAux As SqlDataReader
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Try
            ConAux.Open()
            CmdAux.Connection = ConAux
            Str = "SELECT [strNome] FROM [View_ListaClientes] ORDER BY [strNome]"
            CmdAux.CommandText = Str
            RstAux = CmdAux.ExecuteReader
            If RstAux.HasRows Then
                Do
                    Do While RstAux.Read
                        Str = ""
                        Try
                            Str = RstAux("strNome")
                        Catch ex As Exception

                        End Try
                        CbNomeCliente.Items.Add(Str)
                    Loop
                Loop While RstAux.NextResult
                RstAux.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ConAux.Close()
        End Try
    End Sub

    Private Sub CbCodCliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbCodCliente.SelectedIndexChanged
        ' Acts only when the user is on this combo, so the SelectedItem and Text assignments in
        ' this handler and its Catch block do not re-enter it.
        If CbCodCliente.Focused Then
            If Not CbCodCliente.SelectedItem = Nothing Then
                Try
                    CbCodCliente.Text = CbCodCliente.SelectedItem
                    ' The old name selection is cleared first, so the name combo reflects only the
                    ' result of the new lookup.
                    CbNomeCliente.SelectedItem = Nothing
                    CbNomeCliente.SelectedItem = ProcuraNomeCliente(CbCodCliente.SelectedItem)
                    CbNomeCliente.Text = CbNomeCliente.SelectedItem
                    ' The years list is rebuilt for the chosen code. Any earlier year selection is
                    ' discarded inside GetAnosCliente.
                    GetAnosCliente(CbCodCliente.Text)
                Catch ex As Exception
                    ' If any step fails, both client combos are emptied, so no code is left paired
                    ' with a wrong name.
                    CbCodCliente.SelectedItem = Nothing
                    CbCodCliente.Text = ""
                    CbNomeCliente.SelectedItem = Nothing
                    CbNomeCliente.Text = ""
                    Exit Sub
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the name from the first matching row only. With no matching row, reading the item
    ''' throws and "0" is returned. A connection or query failure also returns "0", so callers must
    ''' treat "0" as "not found".
    ''' </summary>
    Private Function ProcuraNomeCliente(ByVal CodCliente As String) As String
        Dim Str As String
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Dim rst As SqlDataReader
        Dim cmd As SqlCommand
        Try
            ConAux.Open()
            Str = "SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @CodCliente"
            cmd = New SqlCommand(Str, ConAux)
            cmd.Parameters.AddWithValue("@CodCliente", CodCliente)
            rst = cmd.ExecuteReader()
            rst.Read()
            Try
                ProcuraNomeCliente = rst.Item("strNome")
            Catch
                ProcuraNomeCliente = "0"
            End Try
            rst.Close()
        Catch
            ProcuraNomeCliente = "0"
        Finally
            ConAux.Close()
        End Try
    End Function


    ''' <summary>
    ''' This is the reverse of ProcuraNomeCliente. If several clients share a name, only the first
    ''' row's code is returned. The numeric code comes back converted to text, or "0" on no match or
    ''' error.
    ''' </summary>
    Private Function ProcuraCodCliente(ByVal Nome_Cliente As String) As String
        Dim Str As String
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Dim rst As SqlDataReader
        Dim cmd As SqlCommand
        Try
            ConAux.Open()
            Str = "SELECT [intCodigo] FROM [View_ListaClientes] WHERE [strNome] = @NomeCliente"
            cmd = New SqlCommand(Str, ConAux)
            cmd.Parameters.AddWithValue("@NomeCliente", Nome_Cliente)
            rst = cmd.ExecuteReader()
            rst.Read()
            Try
                ProcuraCodCliente = rst.Item("intCodigo")
            Catch
                ProcuraCodCliente = "0"
            End Try
            rst.Close()
        Catch
            ProcuraCodCliente = "0"
        Finally
            ConAux.Close()
        End Try
    End Function

    ''' <summary>
    ''' The list and its selection are cleared before querying, so a failed query leaves the year
    ''' combo empty rather than showing another client's years.
    ''' </summary>
    Private Sub GetAnosCliente(ByVal CodCliente As String)
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Dim str As String
        CbDesAnoFiltro.Items.Clear()
        CbDesAnoFiltro.SelectedItem = Nothing
        Try
            ConAux.Open()
            ' The year is chars 2–3 of the drawing code with "20" in front. For example, "X24001":
            ' left 3 gives "X24", right 2 gives "24", giving "2024". DISTINCT with descending
            ' order lists each year once, newest first.
            str = "select distinct '20'+ right(left(StrCodDesenho,3),2) as Ano from T030_DesenhosCab  where strCodCliente = @CodCliente order by '20'+ right(left(StrCodDesenho,3),2) desc"
            Dim cmd1 As New SqlCommand(str, ConAux)
            cmd1.Parameters.AddWithValue("@CodCliente", CodCliente)
            Dim rstAno As SqlDataReader = cmd1.ExecuteReader()
            If rstAno.HasRows Then
                Do
                    Do While rstAno.Read
                        Dim AnoAux As String = ""
                        Try
                            AnoAux = rstAno.Item("Ano")
                        Catch ex As Exception

                        End Try
                        CbDesAnoFiltro.Items.Add(AnoAux)
                    Loop
                Loop While rstAno.NextResult
                rstAno.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ConAux.Close()
    End Sub

    ''' <summary>
    ''' The drawing list, its selection and its text are all reset before the query, so an empty
    ''' result leaves a blank combo.
    ''' </summary>
    Private Sub GetDesenho(ByVal CodCliente As String, ByVal Ano As String)
        Dim ConAux As New SqlConnection(Class_RstGlobais.conexao)
        Dim str As String
        CbCodDesenho.Items.Clear()
        CbCodDesenho.SelectedItem = Nothing
        CbCodDesenho.Text = ""
        Try
            ConAux.Open()
            ' Uses the same year expression as GetAnosCliente, so Ano must be the four-character
            ' form it produces, such as "2024". Codes come back sorted in descending order.
            str = "select StrCodDesenho as CodDesenho from [T030_DesenhosCab] where strCodCliente = @CodCliente and  '20'+ right(left(StrCodDesenho,3),2) = @Ano order by StrCodDesenho desc"
            Dim cmd1 As New SqlCommand(str, ConAux)
            cmd1.Parameters.AddWithValue("@CodCliente", CodCliente)
            cmd1.Parameters.AddWithValue("@Ano", Ano)
            Dim rstDesenho As SqlDataReader = cmd1.ExecuteReader()
            If rstDesenho.HasRows Then
                Do
                    Do While rstDesenho.Read
                        Dim Coddesenho As String = ""
                        Try
                            Coddesenho = rstDesenho.Item("CodDesenho")
                        Catch ex As Exception

                        End Try
                        CbCodDesenho.Items.Add(Coddesenho)
                    Loop
                Loop While rstDesenho.NextResult
                rstDesenho.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ConAux.Close()
    End Sub

    ''' <summary>
    ''' Plain character swap with no culture or number parsing. Other separators, such as thousands
    ''' groupings, are left as typed.
    ''' </summary>
    Public Function ReplaceDotsWithCommas(ByVal input As String) As String
        Return input.Replace(".", ",")
    End Function

End Class
