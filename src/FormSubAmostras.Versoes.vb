' Manages drawing versions stored in M18_SubAmostrasLin. It loads a drawing's header, lists the
' drawing's non-deleted versions as coloured buttons, and inserts or updates a version from the
' detail fields. Choosing a drawing in CbCodDesenho runs GetCabecalho and then GetVersoes.
' Clicking a version button stores its id in clickedButtonId, which AtualizaDadosDetalhe uses as
' the row to update and AdicionaDadosDetalhe writes as intIdVersaoPai. Both writers take their
' column/value pairs from GetDadosUpdatedGlobal and rebuild the button list only after the command
' succeeds, while the client and year combos cascade into GetAnosCliente and GetDesenho.
Imports System.Data.SqlClient
Imports BETRACEDLL


Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form


    Private Function AtualizaDadosDetalhe() As Boolean
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim sqlupdate As String
        sqlupdate = "UPDATE M18_SubAmostrasLin SET bitEliminado = 0"
        Dim item As New DataObjectDados
        Dim OK As Boolean
        Dim newkey As String
        Dim parametros As New List(Of SqlParameter)
        OK = True
        item = GetDadosUpdatedGlobal(OK)
        If OK = True Then

            For Each newkey In item.GetFieldNames()
                ' Names come from the current list count, so they run @p0, @p1 and so on in field
                ' order. For example, fields A and B give ", A = @p0, B = @p1".
                Dim nomeParam As String = "@p" & parametros.Count
                ' Field names go into the SQL text as they are, so each must be an existing column
                ' of M18_SubAmostrasLin.
                sqlupdate = sqlupdate & String.Format(", {0} = {1}", newkey, nomeParam)
                parametros.Add(New SqlParameter(nomeParam, If(item(newkey), DBNull.Value)))
            Next
            ' clickedButtonId is set by Button_Click, so the row updated is the version the user
            ' last clicked.
            sqlupdate = sqlupdate & " WHERE intId = " & clickedButtonId

            Try
                Dim comando As New SqlCommand(sqlupdate, cn)
                comando.Parameters.AddRange(parametros.ToArray())
                cn.Open()
                comando.ExecuteNonQuery()
                cn.Close()

            Catch ex As Exception
                cn.Close()
                MsgBox(ex.ToString)

                ' Returning here skips GetVersoes, so the button list still shows the values from
                ' before the failed update.
                AtualizaDadosDetalhe = False
                Exit Function
            End Try
            ' Rebuilds the buttons so captions and colours reflect the saved type, number and
            ' state.
            GetVersoes(CbCodDesenho.Text)
            AtualizaDadosDetalhe = True
        End If

    End Function
    ''' <summary>
    ''' Inserts a new version row. Five fixed columns come first: GETDATE(), the user id,
    ''' intIdDesenho written as 0, the drawing code, and intIdVersaoPai taken from clickedButtonId.
    ''' One column per field name follows. GetFieldNames is walked twice, once for names and once
    ''' for values, so both passes must yield the same order for columns and values to line up.
    ''' </summary>
    Private Sub AdicionaDadosDetalhe()
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim SqlInsert As String
        SqlInsert = "INSERT INTO M18_SubAmostrasLin (" & _
              "dtmRegisto, " & _
              "strUserRegisto, " & _
              "intIdDesenho, " & _
              "strCodDesenho, " & _
              "intIdVersaoPai, "
        Dim item As New DataObjectDados
        Dim OK As Boolean
        Dim parametros As New List(Of SqlParameter)
        OK = True
        item = GetDadosUpdatedGlobal(OK)
        If OK = True Then
            For Each s In item.GetFieldNames()
                SqlInsert &= s & ", "
            Next

            'Remove os últimos ', ' do comando SQL -- 2 chars
            SqlInsert = SqlInsert.Substring(0, SqlInsert.Length - 2)
            ' Values follow the same order as the five fixed column names. The user id and
            ' clickedButtonId are written straight into the text, while the drawing code is bound
            ' as a parameter.
            SqlInsert &= ") VALUES (GETDATE(), " & Class_RstGlobais.GlobalIDUtilizador & ", " & _
                                    "0" & ", " & _
                                    "@CodDesenho, " & _
                                    Me.clickedButtonId & ", "
            ' @CodDesenho is added first, so parametros.Count makes the field parameters start at
            ' @p1: the first field is @p1, the second @p2.
            parametros.Add(New SqlParameter("@CodDesenho", If(Me.CbCodDesenho.Text, "")))

            For Each newkey In item.GetFieldNames()
                Dim nomeParam As String = "@p" & parametros.Count
                SqlInsert &= nomeParam & ", "
                parametros.Add(New SqlParameter(nomeParam, If(item(newkey), DBNull.Value)))
            Next
            ' Trims the ", " left by the loop. With zero fields the earlier trim turns
            ' "intIdVersaoPai, " into "intIdVersaoPai" and this one ends the VALUES list after the
            ' parent id, so the statement stays well formed.
            SqlInsert = SqlInsert.Substring(0, SqlInsert.Length - 2)
            SqlInsert &= ")"

            Try
                Dim comando As New SqlCommand(SqlInsert, cn)
                comando.Parameters.AddRange(parametros.ToArray())
                cn.Open()
                comando.ExecuteNonQuery()
                cn.Close()
            Catch ex As Exception
                cn.Close()
                MsgBox(ex.ToString)

                ' On failure the detail fields keep their contents and the list is not rebuilt, so
                ' the user can retry.
                Exit Sub
            End Try
            ' Clears the entry before reloading, so the new version shows up as a fresh button.
            LimpaDadosDetalhe()
            GetVersoes(CbCodDesenho.Text)
        End If

    End Sub


    ''' <summary>
    ''' Reads the drawing header from T030_DesenhosCab joined to its quality-rule type. Because of
    ''' the inner join, a drawing without a matching rule returns no rows and the text boxes keep
    ''' their previous text. Each column is read in its own Try, so a NULL that cannot become a
    ''' String leaves only that field empty. It also sets the form-level IdDesenho.
    ''' </summary>
    Private Sub GetCabecalho(ByVal CodDesenho As String)
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim ReferenciaCliente As String
        Dim RespCliente As String
        Dim CodMarca As String
        Dim TargetIdades As String
        Dim CodCaderno As String
        Dim GrupoRegras As String

        Try
            cn.Open()


            ' CodCliente is characters 5 to 7 of the code: "AB12345XYZ" becomes "AB12345" under
            ' left 7, then "345" under right 3. This method reads the column but never uses it.
            Dim comandoCab As New SqlCommand("SELECT right(left(StrCodDesenho,7),3) as CodCliente,IntIdDesenho,StrCodDesenho as CodDesenho,StrCodDesenhoCliente as ReferenciaCliente, StrResponsavelCli as RespCliente, StrCodMarca as CodMarca,StrTargetIdades as TargetIdades, StrCodCaderno as CodCaderno, r.strRegra as GrupoRegras" & vbCrLf & _
                                            "  FROM [T030_DesenhosCab] inner join T039_TiposRegrasControloQualidade r on T030_DesenhosCab.IntIdRegraQualidade=r.intId where StrCodDesenho =@CodDesenho", cn)
            comandoCab.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))

            Dim readerCab As SqlDataReader


            readerCab = comandoCab.ExecuteReader
            If readerCab.HasRows Then
                Do
                    While readerCab.Read()
                        ' Reset for each row, so a failed read shows empty rather than the
                        ' previous row's value. If several rows match, the last row's values end
                        ' up in the boxes.
                        RespCliente = ""
                        CodMarca = ""
                        TargetIdades = ""
                        CodCaderno = ""
                        ReferenciaCliente = ""
                        GrupoRegras = ""
                        Try
                            Try
                                IdDesenho = Convert.ToInt32(readerCab("IntIdDesenho"))
                            Catch ex As Exception
                            End Try
                            Try
                                ' Only the local parameter copy changes, and it is not used after
                                ' this.
                                CodDesenho = readerCab("CodDesenho")
                            Catch ex As Exception
                            End Try
                            Try
                                RespCliente = readerCab("RespCliente")
                            Catch ex As Exception
                            End Try
                            Try
                                CodMarca = readerCab("CodMarca")
                            Catch ex As Exception
                            End Try
                            Try
                                TargetIdades = readerCab("TargetIdades")
                            Catch ex As Exception
                            End Try
                            Try
                                CodCaderno = readerCab("CodCaderno")
                            Catch ex As Exception
                            End Try
                            Try
                                ReferenciaCliente = readerCab("ReferenciaCliente")
                            Catch ex As Exception
                            End Try
                            Try
                                GrupoRegras = readerCab("GrupoRegras")
                            Catch ex As Exception
                            End Try

                        Catch ex As Exception
                        End Try

                        TbRespCliente.Text = RespCliente
                        TbDesMarca.Text = CodMarca
                        TbDesTargetIdade.Text = TargetIdades
                        TbDesCadernoEncargos.Text = CodCaderno
                        TbDesRefCliente.Text = ReferenciaCliente
                        TbDesGrupoRegras.Text = GrupoRegras
                    End While
                Loop While readerCab.NextResult()
                readerCab.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Runs after the Try as well, so the connection is closed even when the query failed.
        cn.Close()
    End Sub
    ''' <summary>
    ''' Clears the panel and points PictureBox1 at the drawing's image. It then creates one button
    ''' per non-deleted version, captioned "TYPE - number" over the state, with the row's intId kept
    ''' in Tag for Button_Click.
    ''' </summary>
    Public Sub GetVersoes(ByVal CodDesenho As String)

        Dim IdDesenho As Integer
        Dim versao As String
        Dim isBlocked As Boolean
        Dim strTipoVersao As String
        Dim strEstado As String


        ' The panel is cleared before querying, so if the query fails it stays empty.
        Me.FlpVersoes.Controls.Clear()

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)


        Me.PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(CodDesenho)
        Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        Try
            cn.Open()
            Dim comando As New SqlCommand("Select intId,strTipoVersao + ' - ' + convert(varchar(16),intNumVersao)  as versao, bitVersaoBloqueada, strTipoVersao, strEstado from M18_SubAmostrasLin where bitEliminado = 0 and strCodDesenho=@CodDesenho", cn)
            comando.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            Dim reader As SqlDataReader
            reader = comando.ExecuteReader
            If reader.HasRows Then
                Do
                    While reader.Read()
                        IdDesenho = Convert.ToInt32(reader("intId"))
                        versao = reader("versao").ToString()
                        ' bitVersaoBloqueada is converted implicitly. A NULL here throws, the
                        ' remaining rows are skipped, and the buttons already added stay in the
                        ' panel.
                        isBlocked = reader("bitVersaoBloqueada")
                        strTipoVersao = reader("strTipoVersao").ToString()
                        strEstado = reader("strEstado").ToString()

                        'Create Button
                        Dim versaoButton As New Button
                        versaoButton.Text = versao & Environment.NewLine & strEstado
                        versaoButton.Tag = IdDesenho

                        ' Only the exact texts "AMOSTRA" and "PRODUÇAO" get a colour: green or
                        ' yellow for samples, orange or light blue for production, depending on
                        ' the blocked flag. Any other type keeps the default back colour.
                        If strTipoVersao = "AMOSTRA" Then
                            If isBlocked Then
                                versaoButton.BackColor = Color.LightGreen
                            Else
                                versaoButton.BackColor = Color.LightYellow
                            End If
                        ElseIf strTipoVersao = "PRODUÇAO" Then
                            If isBlocked Then
                                versaoButton.BackColor = Color.Orange
                            Else
                                versaoButton.BackColor = Color.LightBlue
                            End If
                        End If

                        ' Marks approved versions green and rejected ones brown. Any other state
                        ' keeps the default text colour.
                        If strEstado = "APROVADO" Then
                            versaoButton.ForeColor = Color.Green
                        ElseIf strEstado = "REPROVADO" Then
                            versaoButton.ForeColor = Color.Brown
                        End If

                        versaoButton.Width = 100
                        versaoButton.Height = 60
                        versaoButton.TextAlign = ContentAlignment.MiddleCenter
                        versaoButton.Dock = DockStyle.Top
                        versaoButton.Anchor = AnchorStyles.Left Or AnchorStyles.Right

                        'adiciona
                        Me.FlpVersoes.Controls.Add(versaoButton)

                        ' Each button gets its own handler. The buttons are removed by
                        ' Controls.Clear on the next call to GetVersoes.
                        AddHandler versaoButton.Click, AddressOf Button_Click

                    End While
                Loop While reader.NextResult()

                reader.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Loads the clicked version into the detail fields and switches to edit mode. The Tag id stays
    ''' in clickedButtonId, where AtualizaDadosDetalhe uses it as the target row and
    ''' AdicionaDadosDetalhe as the parent.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs)
        Dim b As Button
        b = CType(sender, Button)
        clickedButtonId = b.Tag
        LimpaDadosDetalhe()
        CarregaDadosGlobal(b.Tag)
        isEdit = True
        btnNovaVersaoProducao.Enabled = True
    End Sub

    Private Sub CbNomeCliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbNomeCliente.SelectedIndexChanged
        ' The Focused check keeps changes made from code from starting the cascade.
        If CbNomeCliente.Focused Then
            If Not (CbNomeCliente.SelectedItem = Nothing) Then
                Try
                    CbNomeCliente.Text = CbNomeCliente.SelectedItem
                    CbCodCliente.SelectedItem = Nothing
                    ' Clears the old code first, then selects the code found for the chosen name.
                    ' Any exception clears both client combos.
                    CbCodCliente.SelectedItem = ProcuraCodCliente(CbNomeCliente.SelectedItem)
                    CbCodCliente.Text = CbCodCliente.SelectedItem
                    GetAnosCliente(CbCodCliente.Text)
                Catch ex As Exception
                    CbNomeCliente.SelectedItem = Nothing
                    CbNomeCliente.Text = ""
                    CbCodCliente.SelectedItem = Nothing
                    CbCodCliente.Text = ""
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the drawings for the current client code and the chosen year. Errors are swallowed and
    ''' the drawing list is left as it was.
    ''' </summary>
    Private Sub CbDesAnoFiltro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbDesAnoFiltro.SelectedIndexChanged
        If CbDesAnoFiltro.Focused Then
            If Not (CbDesAnoFiltro.SelectedItem = Nothing) Then
                Try
                    GetDesenho(CbCodCliente.Text, CbDesAnoFiltro.Text)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the header and the versions, then allows creating a sample version once a drawing is
    ''' chosen.
    ''' </summary>
    Private Sub CbCodDesenho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbCodDesenho.SelectedIndexChanged
        If CbCodDesenho.Focused Then
            If Not (CbCodDesenho.SelectedItem = Nothing) Then
                Try
                    GetCabecalho(CbCodDesenho.Text)
                    GetVersoes(CbCodDesenho.Text)
                    btnNovaVersaoAmostra.Enabled = True
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each empty field shows its own error box, so several can appear in a row. The Sub returns
    ''' nothing and stops nothing, so callers cannot tell from it whether fields are missing.
    ''' </summary>
    Public Sub CheckCamposObrigatorios()

        'Verifica se os campos obrigatórios estão preenchidos
        If TbInfoTipoVersao.Text = "" Then
            MessageBox.Show("Preencha Tipo Versão", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If TbInfoVersaoNum.Text = "" Then
            MessageBox.Show("Preencha Número Versão", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If CbInfoTipoSub.Text = "" Then
            MessageBox.Show("Preencha Tipo Sublimado", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If CbInfoEstado.Text = "" Then
            MessageBox.Show("Preencha Estado", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If CbInfoCertificacao.Text = "" Then
            MessageBox.Show("Preencha o Tipo de Certificação", "ERRO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
