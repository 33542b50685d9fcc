Imports System.Linq
Imports System.Data.SqlClient

''' <summary>
''' Label printing. Each method fills the label form of its kind with the pallet's data; the
''' caller then shows the form, which prints itself on the default label printer and closes.
''' Controls are found by name, so a label form without one of them still prints the rest.
''' </summary>
Public Class Obj_RstImpressao

    ''' <summary>
    ''' Goods-receipt label (FormEtiqueta1) of a pallet received on receipt idCab: article,
    ''' batch, quantity, validity, warehouse, the supplier order of the receipt line and the user.
    ''' </summary>
    Public Sub ImprimeEtiquetaEnt(ByVal sscc As String, ByVal idCab As String, ByVal utilizador As String)
        Dim encomenda As String = String.Empty
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("SELECT TOP 1 strNumEncomenda FROM M07_MovimentosEntrada_Lin WHERE intIdMovimentoCab = @IdCab AND strSSCC = @SSCC", cn)
                cmd.Parameters.Add("@IdCab", SqlDbType.Int).Value = CInt(Val(idCab))
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                Dim res As Object = cmd.ExecuteScalar
                If res IsNot Nothing AndAlso Not IsDBNull(res) Then encomenda = CStr(res)
            End Using
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        PreencheEtiquetaEnt(My.Forms.FormEtiqueta1, sscc, False, encomenda, utilizador, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Stock label (FormEtiqueta1) of a pallet, read on the caller's connection and transaction
    ''' when given, so a pallet created in that transaction can be printed before the commit.
    ''' With etiqsUnitarias the label shows a quantity of 1 (one label per unit).
    ''' </summary>
    Public Sub ImprimeEtiquetaEnt(ByVal etiqsUnitarias As Boolean, ByVal sscc As String, ByVal utilizador As String, ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        PreencheEtiquetaEnt(My.Forms.FormEtiqueta1, sscc, etiqsUnitarias, String.Empty, utilizador, conn, trans)
    End Sub

    Private Shared Sub PreencheEtiquetaEnt(frm As Form, sscc As String, unitaria As Boolean, encomenda As String, utilizador As String, conn As SqlConnection, trans As SqlTransaction)
        Dim codigo As String = String.Empty
        Dim descricao As String = String.Empty
        Dim ean As String = String.Empty
        Dim stock As Decimal = 0
        Dim lote As String = String.Empty
        Dim armazem As String = String.Empty
        Dim eliminada As Boolean = False
        Dim bloqueado As Boolean = False
        obj_RstMovSSCC.GetDadosEtiqueta(sscc, 0, codigo, descricao, ean, stock, lote, armazem, eliminada, bloqueado, conn, trans)
        Dim validade As String = obj_RstMovLotes.ProcuraValidade(codigo, lote, conn, trans)

        Texto(frm, "LabelRstCodArtigo", codigo)
        Texto(frm, "LabelRstDescritivo", descricao)
        Texto(frm, "LabelRstLote", lote)
        Texto(frm, "LabelRstQtd", If(unitaria, "1", stock.ToString))
        Texto(frm, "LabelRstDataSSCC", If(String.IsNullOrWhiteSpace(validade), Date.Today.ToString("dd-MM-yyyy"), validade))
        Texto(frm, "LabelRstArmazem", armazem)
        Texto(frm, "LabelRstEncomenda", encomenda)
        Texto(frm, "LabelRstRequezição", utilizador)
        Texto(frm, "LabelRstCodBarSSCC", "(00)" & sscc)
        Visivel(frm, "LabelRstEstadoSSCC", eliminada)
        Visivel(frm, "lblNaoConforme", bloqueado)
        CodigoBarras(frm, "BarcodeProfessional1", "00" & sscc)
    End Sub

    ''' <summary>
    ''' Ink-bucket label (FormRst9Etiqueta2): ink article, batch, weight, validity and the design and
    ''' layer the ink was made for.
    ''' </summary>
    Public Sub ImprimeEtiquetaTintas(ByVal sscc As String)
        Dim frm As Form = My.Forms.FormRst9Etiqueta2
        Dim codigo As String = String.Empty
        Dim descricao As String = String.Empty
        Dim ean As String = String.Empty
        Dim stock As Decimal = 0
        Dim lote As String = String.Empty
        Dim armazem As String = String.Empty
        Dim eliminada As Boolean = False
        Dim bloqueado As Boolean = False
        obj_RstMovSSCC.GetDadosEtiqueta(sscc, 0, codigo, descricao, ean, stock, lote, armazem, eliminada, bloqueado, Nothing, Nothing)

        Dim desenho As String = String.Empty
        Dim camada As String = String.Empty
        Dim cliente As String = String.Empty
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("SELECT TOP 1 StrCodDesenho, StrCamada, strNome FROM View_ListaBaldes_CarregaDados WHERE StrSSCC = @SSCC", cn)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        desenho = dr("StrCodDesenho").ToString
                        camada = dr("StrCamada").ToString
                        cliente = dr("strNome").ToString
                    End If
                End Using
            End Using
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Texto(frm, "LabelRstCodArtigo", codigo)
        Texto(frm, "LabelRstDescritivo", descricao)
        Texto(frm, "LabelRstLote", lote)
        Texto(frm, "LabelRstQtd", stock.ToString)
        Texto(frm, "LabelRstDataValidade", obj_RstMovLotes.ProcuraValidade(codigo, lote, Nothing, Nothing))
        Texto(frm, "LabelRstArmazem", armazem)
        Texto(frm, "LabelRstDesenho", desenho)
        Texto(frm, "LabelRstCamada", camada)
        Texto(frm, "LabelRstCliente", cliente)
        Texto(frm, "LabelRstCodBarSSCC", "(00)" & sscc)
        CodigoBarras(frm, "BarcodeProfessional1", "00" & sscc)
    End Sub

    ''' <summary>
    ''' Pack label (FormRst9EtiquetaTELTELIN_Packs) of a mixed pallet: the kit, the order, the
    ''' player, the number of pieces and up to four family/size pairs.
    ''' </summary>
    Public Sub imprimeEtiquetaPacking(ByVal sscc As String)
        Dim frm As Form = My.Forms.FormRst9EtiquetaTELTELIN_Packs
        Dim equipamento As String = String.Empty
        Dim encomenda As String = String.Empty
        Dim jogador As String = String.Empty
        Dim numero As String = String.Empty
        Dim pecas As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("SELECT c.strNomeEquipamento, c.strERPNumeroEncomenda, l.strNomeJogador, j.strNumeroCamisola " &
                                        "FROM Mov_Packing_Lin l JOIN Mov_Packing_Cab c ON c.intIdDocumento = l.intIdDocumentoCab " &
                                        "LEFT JOIN Tbl_Jogador j ON j.strCodigo = l.strCodJogador " &
                                        "WHERE l.strSSCCMisto = @SSCC", cn)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    While dr.Read
                        If pecas = 0 Then
                            equipamento = dr("strNomeEquipamento").ToString
                            encomenda = dr("strERPNumeroEncomenda").ToString
                            jogador = dr("strNomeJogador").ToString
                            numero = dr("strNumeroCamisola").ToString
                        End If
                        pecas += 1
                    End While
                End Using
            End Using
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Dim conteudo As New Dictionary(Of String, String)
        Class_RstPacking.getConteudoPack(conteudo, sscc)
        Dim itens As List(Of KeyValuePair(Of String, String)) = conteudo.ToList
        For i As Integer = 1 To 4
            If i <= itens.Count Then
                Texto(frm, "lblItem" & i, itens(i - 1).Key & ":")
                Texto(frm, "txtTamItem" & i, itens(i - 1).Value)
            Else
                Texto(frm, "lblItem" & i, String.Empty)
                Texto(frm, "txtTamItem" & i, String.Empty)
            End If
            ' The label form lays the four lines out hidden; those in use are shown.
            Visivel(frm, "lblItem" & i, i <= itens.Count)
            Visivel(frm, "txtTamItem" & i, i <= itens.Count)
        Next

        Texto(frm, "LabelEquipamento", equipamento)
        Texto(frm, "lblEncomenda", encomenda)
        Texto(frm, "GroupBox5", jogador)
        Texto(frm, "Label12", numero)
        Texto(frm, "LabelQtd", pecas.ToString)
        CodigoBarras(frm, "BarcodeProfessional2", "(00)" & sscc)
    End Sub

    ''' <summary>
    ''' Label of a received piece (FormRst9EtiquetaTELTELIN): article, size, colour, player and
    ''' production order of the pallet, with the quantity received. A pallet split off another has
    ''' no line of its own, so the order line of the same article and order is used.
    ''' </summary>
    Public Sub imprimeEtiquetaExpedicaoRececao(ByVal sscc As String, ByVal qtd As Double)
        Dim frm As Form = My.Forms.FormRst9EtiquetaTELTELIN
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("SELECT TOP 1 l.strCodArtigo, l.strDescArtigo, l.strDescTamanho, l.strDescCor, l.strNomeJogador, l.strNumJogador, l.strNumOfCab " &
                                        "FROM Mov_SSCC_Cab s JOIN Mov_OrdemProducao_Lin l ON l.strSSCC = s.strIA_00_SSCC " &
                                        "OR (l.strCodArtigo = s.strArtigoCodigo AND l.strNumOfCab = s.strOrdemFabrico) " &
                                        "WHERE s.strIA_00_SSCC = @SSCC " &
                                        "ORDER BY CASE WHEN l.strSSCC = s.strIA_00_SSCC THEN 0 ELSE 1 END", cn)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        Texto(frm, "LabelArtigoCodigo", dr("strCodArtigo").ToString)
                        Texto(frm, "LabelArtigoDescricao", dr("strDescArtigo").ToString)
                        Texto(frm, "LabelTam", dr("strDescTamanho").ToString)
                        Texto(frm, "Label1", dr("strDescCor").ToString)
                        Texto(frm, "GroupBox5", dr("strNomeJogador").ToString)
                        Texto(frm, "Label12", dr("strNumJogador").ToString)
                        Texto(frm, "Label4", dr("strNumOfCab").ToString)
                    End If
                End Using
            End Using
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Texto(frm, "LabelQtd", qtd.ToString)
        CodigoBarras(frm, "BarcodeProfessional2", "(00)" & sscc)
    End Sub

    Private Shared Sub Texto(frm As Form, nome As String, valor As String)
        For Each c As Control In frm.Controls.Find(nome, True)
            c.Text = If(valor, String.Empty)
        Next
    End Sub

    Private Shared Sub Visivel(frm As Form, nome As String, visivel As Boolean)
        For Each c As Control In frm.Controls.Find(nome, True)
            c.Visible = visivel
        Next
    End Sub

    ''' <summary>
    ''' Sets the Code of the barcode control of that name (the barcode control is late bound).
    ''' </summary>
    Private Shared Sub CodigoBarras(frm As Form, nome As String, codigo As String)
        For Each c As Control In frm.Controls.Find(nome, True)
            Dim barcode As Object = c
            barcode.Code = codigo
        Next
    End Sub

End Class
