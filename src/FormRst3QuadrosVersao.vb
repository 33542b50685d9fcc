' Lets the user pick a frame type for a drawing version, enter the frame's height and width, and
' save them. On load, CarregaQuadros fills the combo with the non-deleted rows of
' T033_TiposQuadros, behind a blank entry with Id 0. Choosing an entry fires the combo handler,
' which calls carregaQuadro to fill the line-count and angle boxes for that type. BtnGravar_Click
' checks those boxes and the typed sizes against the drawing size shown in the labels, then passes
' everything to Obj_RstDesenho.EditaQuadrosVersao, and closes the form only when no error text
' comes back.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais

Public Class FormRst3QuadrosVersao

#Region "Load"
    Private Sub FormRst3QuadrosVersao_Load(sender As Object, e As EventArgs) Handles Me.Load

        CarregaQuadros()

    End Sub

    Private Sub CarregaQuadros()

        'Limpa Items
        ComboBoxRstTipoQuadro.Items.Clear()
        ComboBoxRstTipoQuadro.Text = ""

        'Abre Conexao
        Dim SQLConn As New SqlConnection(conexao)

        ' SQL query
        Dim ssql As String

        Try
            SQLConn.Open()

            'Select
            ssql = "SELECT [IntIdTpQuadro],[StrCodTpQuadro],[StrDescTpQuadro] " _
                                          & "FROM [T033_TiposQuadros] WHERE [BitEliminado] = 0"

            Dim sqlcommand As New SqlCommand() With {
                .Connection = SQLConn,
                .CommandText = ssql
            }
            Dim reader As SqlDataReader = sqlcommand.ExecuteReader()

            If reader.HasRows Then

                ' The blank entry with Id 0 means nothing is chosen: BtnGravar rejects it and
                ' carregaQuadro ignores it.
                Dim obje_clien As New List(Of Lista) From {
                    New Lista(0, "")
                }

                ' Every result set is walked with NextResult, although this query returns only
                ' one.
                Do
                    While reader.Read()

                        Dim id As Integer = 0
                        Dim cod As String = ""
                        Dim nom As String = ""

                        ' If a column is DBNull or fails to convert, the fields after it keep
                        ' their defaults and the row is still added. For example, a null
                        ' description gives the text "COD - ".
                        Try
                            id = reader.Item("IntIdTpQuadro")
                            cod = reader.Item("StrCodTpQuadro")
                            nom = reader.Item("StrDescTpQuadro")
                        Catch ex As Exception
                        End Try
                        obje_clien.Add(New Lista(id, cod & " - " & nom))

                    End While
                Loop While reader.NextResult()

                ' DisplayMember and ValueMember are set only after binding, so selection events
                ' raised while binding fall into the combo handler's empty Catch.
                ComboBoxRstTipoQuadro.DataSource = obje_clien
                ComboBoxRstTipoQuadro.DisplayMember = "Desc"
                ComboBoxRstTipoQuadro.ValueMember = "Id"

            Else
                ' With no undeleted types, the combo is left empty and nothing can be saved.
                MsgBox("Nenhum Quadro Criado!", MsgBoxStyle.OkOnly, "Be-Trace")
            End If

            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
        Finally
            ' Finally closes the connection whether the query succeeded, found nothing or threw.
            SQLConn.Close()

        End Try
    End Sub

#End Region

#Region "Botoes"
    Private Sub BtnGravar_Click(sender As Object, e As EventArgs) Handles BtnGravar.Click

        ' SelectedValue is compared through late binding. A value of 0 is the blank entry added by
        ' CarregaQuadros.
        If ComboBoxRstTipoQuadro.SelectedValue = 0 Then
            MsgBox("Selecione o tipo de quadro!", MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        End If

        'Valida Altura
        Dim altura As Double = 0.0
        Try
            ' Replacing the dot with a comma lets "2.5" convert as 2.5 where the comma is the
            ' decimal separator. Text that cannot convert throws, becomes 0 and is reported as a
            ' missing height.
            altura = Replace(TextBoxRstAltura.Text, ".", ",")
        Catch ex As Exception
            altura = 0.0
        End Try
        If altura = 0 Then
            MsgBox("Introduza a altura.", MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        Else
            ' The label text is converted to Double for the comparison, so a height of 40 against
            ' a label of "45" is refused. A non-numeric label would throw here, outside any Try.
            If altura < LblAlturaVersao.Text Then
                MsgBox("A altura do Quadro não pode ser inferior à do Desenho!", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            End If
        End If

        'Valida Largura
        Dim largura As Double = 0.0
        Try
            largura = Replace(TextBoxRstLargura.Text, ".", ",")
        Catch ex As Exception
            largura = 0.0
        End Try
        If largura = 0 Then
            MsgBox("Introduza a largura.", MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        Else
            If largura < LblLarguraVersao.Text Then
                MsgBox("A largura do Quadro não pode ser inferior à do Desenho!", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            End If
        End If

        'valida angulo
        Dim angulo As Integer = 0
        Try
            ' The angle and line count are filled by carregaQuadro, not typed by the user. An
            ' empty box or 0 means the type lookup failed, so the user is asked to choose the
            ' frame again.
            angulo = CInt(TextBoxRstAngulo.Text)
        Catch ex As Exception
            angulo = 0
        End Try
        If angulo = 0 Then
            MsgBox("Por favor selecione novamente o quadro. Erro ao validar angulo.")
            Exit Sub
        End If

        'valida numero de linhas
        Dim nlinhas As Integer = 0
        Try
            nlinhas = CInt(TextBoxRstNumLinhas.Text)
        Catch ex As Exception
            nlinhas = 0
        End Try
        If nlinhas = 0 Then
            MsgBox("Por favor selecione novamente o quadro. Erro ao validar numero de linhas.")
            Exit Sub
        End If

        'Chama Class
        Dim Rst_ClassVersoes As New Obj_RstDesenho

        'Cria variaveis
        Dim StrErro As String = ""

        'chama a Classe
        Rst_ClassVersoes.EditaQuadrosVersao(CInt(LblCodVersao.Tag), ComboBoxRstTipoQuadro.SelectedValue, GlobalUtilizador, altura,
                                    largura, nlinhas, angulo,
                                    StrErro)

        'Valida e mostra erro
        If StrErro <> "" Then
            ' Any non-empty StrErro counts as a failed save, and the form stays open for another
            ' attempt.
            MsgBox(StrErro, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erro ao Gravar!")

        Else
            MsgBox("Gravado com sucesso!", MsgBoxStyle.OkOnly, "Be-Trace")
            Me.Close()
        End If

    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

#End Region

#Region "EventoCombo"
    Private Sub ComboBoxRstTipoQuadro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstTipoQuadro.SelectedIndexChanged
        Try
            ' Conversion or query errors are swallowed here, so a bad selection just leaves the
            ' angle and line boxes as they were.
            carregaQuadro(CInt(ComboBoxRstTipoQuadro.SelectedValue))
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "CarregaQuadro"
    ''' <summary>
    ''' Reads the line count and angle of one frame type into the text boxes. Id 0, the blank entry,
    ''' is skipped without touching the boxes.
    ''' </summary>
    Private Sub carregaQuadro(ByVal quadro As Integer)

        If quadro <> 0 Then

            'Abre Conexao
            Dim SQLConn As New SqlConnection(conexao)

            ' SQL query
            Dim ssql As String

            ' SQL command
            Dim sqlcommand As New SqlCommand

            Dim reader As SqlDataReader

            Try
                SQLConn.Open()

                With sqlcommand
                    .Connection = SQLConn
                    ' quadro is an Integer, so the text joined into the query can only be digits.
                    ssql = "SELECT intNumeroLinhas, intAngulo FROM T033_TiposQuadros WHERE IntIdTpQuadro = " & quadro
                    .CommandText = ssql
                End With

                reader = sqlcommand.ExecuteReader()

                ' The result of Read is not checked. With no row, the Item calls throw inside the
                ' inner Try, and the boxes stay empty, so BtnGravar refuses to save.
                TextBoxRstNumLinhas.Text = ""
                TextBoxRstAngulo.Text = ""
                reader.Read()

                Try
                    TextBoxRstNumLinhas.Text = reader.Item("intNumeroLinhas")
                    TextBoxRstAngulo.Text = reader.Item("intAngulo")

                Catch ex As Exception
                End Try

                reader.Close()

            Catch ex As Exception
            Finally
                ' The connection is closed even when the query or read fails, and the boxes keep
                ' whatever was set before the failure.
                SQLConn.Close()
                reader = Nothing
                sqlcommand = Nothing
                SQLConn = Nothing
            End Try
        End If

    End Sub


#End Region
End Class
