' Gathers the values entered in the form's Information, Material, Print Parameters, Sublimation
' Parameters and Consumption sections into one DataObjectDados and returns it, adding a named
' field for each control that holds a usable value. One function walks the controls in a fixed
' top-to-bottom order. Plain text is added only when it is not empty. Numeric text is test-parsed
' first and then added either as an Integer or as a string with a dot decimal, and most list
' selections add a 1-based id along with their text. The first invalid entry, or a missing
' required selection, shows a warning, sets the ByRef flag to False and returns at once, so the
' caller must check the flag before using the returned object.
Imports BeTrace.FuncoesGlobais
Imports BeTrace.DLL_BeTrace
Imports Eticadata.Tables
Imports Eticadata.Movs
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports Neodynamic.WinControls.BarcodeProfessional
Imports DevExpress.XtraPrinting

Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form


#Region "Metodos Update Global"

    ''' <summary>
    ''' Builds the field set from the current control values. The function only ever writes False
    ''' into flag and never sets it to True, so the caller has to set it to True before the call and
    ''' read it afterwards to tell success from an aborted pass. Only one warning is shown per call,
    ''' because processing stops at the first problem.
    ''' </summary>
    Private Function GetDadosUpdatedGlobal(ByRef flag As Boolean) As DataObjectDados
        ' The result object exists before any check runs. Every early Return therefore hands back
        ' whatever fields were added up to that point, not Nothing, and callers must rely on flag
        ' rather than on the object to detect failure.
        GetDadosUpdatedGlobal = New DataObjectDados

        ' Shared prefix for the parse-failure warnings; each message appends " | Campo: " and a
        ' field name or section name so the user can find the control.
        Dim ErrorVal As String = "Valor inválido"

        'Informação
        '-----------------------------------------------------------------------------------------------------------------------------------------
        If tbInfoObs.Text <> "" Then GetDadosUpdatedGlobal.AddField("strInfoObs", tbInfoObs.Text)
        ' Empty text means "leave this field out", so the object carries no key for it at all.
        ' Text made only of spaces is not empty and is stored as typed.
        If TbInfoSubContrato.Text <> "" Then GetDadosUpdatedGlobal.AddField("strSubContrato", TbInfoSubContrato.Text)
        If TbInfoFicheiroImpressao.Text <> "" Then GetDadosUpdatedGlobal.AddField("strFicheiroImpressao", TbInfoFicheiroImpressao.Text)
        ' Unlike the text fields, both check boxes are written on every pass that gets this far,
        ' as 1 or 0, so these two keys are present even when nothing else was filled.
        If ChkInfoBloqueada.Checked = True Then
            GetDadosUpdatedGlobal.AddField("bitVersaoBloqueada", 1)
        Else
            GetDadosUpdatedGlobal.AddField("bitVersaoBloqueada", 0)
        End If
        If ChkInfoOcsRcs.Checked = True Then
            GetDadosUpdatedGlobal.AddField("bitOcsRcs", 1)
        Else
            GetDadosUpdatedGlobal.AddField("bitOcsRcs", 0)
        End If
        If TbInfoGuiasEntrada.Text <> "" Then GetDadosUpdatedGlobal.AddField("strGuiasEntrada", TbInfoGuiasEntrada.Text)
        ' Estado is the first required selection: with no item chosen (SelectedIndex = -1) the
        ' user is warned and the pass ends here. If an item is selected but its Text is empty,
        ' nothing is added and no warning is shown.
        If CbInfoEstado.SelectedIndex <> -1 Then
            If CbInfoEstado.Text <> "" Then
                ' The stored id is the list position plus one, so it matches only while the
                ' combo's items stay in the same order as the ids they stand for. For example,
                ' choosing the third item (SelectedIndex 2) stores intIdEstado = 3 together with
                ' the item's text.
                GetDadosUpdatedGlobal.AddField("intIdEstado", CbInfoEstado.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strEstado", CbInfoEstado.Text)
            End If
        Else
            MessageBox.Show("Campo Obrigatório | Campo: Estado", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            flag = False
            Return GetDadosUpdatedGlobal
        End If
        If TbInfoArtigoEnc.Text <> "" Then GetDadosUpdatedGlobal.AddField("strArtigoEnc", TbInfoArtigoEnc.Text)
        ' Second required selection. It is checked only after Estado has passed, so a form missing
        ' both shows only the Estado warning first.
        If CbInfoTipoSub.SelectedIndex <> -1 Then
            If CbInfoTipoSub.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdTipoSublimado", CbInfoTipoSub.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strTipoSublimado", CbInfoTipoSub.Text)
            End If
        Else
            MessageBox.Show("Campo Obrigatório | Campo: Tipo Sublimado", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            flag = False
            Return GetDadosUpdatedGlobal
        End If


        If TbInfoOsPo.Text <> "" Then GetDadosUpdatedGlobal.AddField("strOS_PO", TbInfoOsPo.Text)
        ' Numeric fields follow a two-step pattern: a throwaway conversion inside Try decides
        ' validity, and a second conversion after the Try produces the stored value.
        ' Convert.ToInt32 rejects "3,5", "abc" and values beyond the Int32 range (for example
        ' "9999999999" raises an overflow exception), and each of these lands in the same Catch.
        ' Leading and trailing spaces are accepted.
        If TbInfoVersaoNum.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbInfoVersaoNum.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Versão", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' Reached only when the test conversion above succeeded, so converting the same text
            ' again cannot throw here.
            GetDadosUpdatedGlobal.AddField("intNumVersao", Convert.ToInt32(TbInfoVersaoNum.Text))
        End If
        If TbInfoTipoVersao.Text <> "" Then GetDadosUpdatedGlobal.AddField("strTipoVersao", TbInfoTipoVersao.Text)
        ' Lado Sublimar is optional: with no selection it is simply skipped, with no warning and
        ' no flag change.
        If CbLadoSublimar.SelectedIndex <> -1 Then
            If CbLadoSublimar.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdLadoSublimar", CbLadoSublimar.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strLadoSublimar", CbLadoSublimar.Text)
            End If
        End If
        ' Certification is read from Text alone, without a SelectedIndex check, so text typed into
        ' the combo is stored even when it matches no list item, and no id is written.
        If CbInfoCertificacao.Text <> "" Then GetDadosUpdatedGlobal.AddField("strTipoCertificacao", CbInfoCertificacao.Text)

        'Materia
        '-----------------------------------------------------------------------------------------------------------------------------------------
        If TbLarguraMateria.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbLarguraMateria.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblMateriaLarguraMaterial.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' The Double is turned back into text in the current culture, and any comma is then
            ' swapped for a dot so the stored string always uses a dot decimal. Under a
            ' comma-decimal culture, "12,5" parses to 12.5, prints as "12,5" and is stored as
            ' "12.5". Under a culture that uses a dot decimal and comma grouping, the same input
            ' "12,5" is read as 125.
            GetDadosUpdatedGlobal.AddField("fltLarguraMateria", Replace((CType(Convert.ToDouble(TbLarguraMateria.Text), String) & ""), ",", "."))
        End If

        If TbMateriaArtigoCliente.Text <> "" Then
            Try
                ' The article text is stored exactly as typed; no parsing takes place inside this
                ' Try.
                GetDadosUpdatedGlobal.AddField("strArtigoCliente", TbMateriaArtigoCliente.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Artigo Cliente", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
        End If

        ' The three "other" composition percentages must be whole numbers: "33" passes, while
        ' "33.3" and "33,3" are rejected with the caption of the matching label.
        If TbComposicaoOutro1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbComposicaoOutro1.Text)
            Catch ex As Exception
                ' The warning names the field by the label's current caption, so renaming the
                ' label on the form also changes this message.
                MessageBox.Show(ErrorVal & " | Campo: " & LblComposicaoOutro1.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercOutro1", Convert.ToInt32(TbComposicaoOutro1.Text))
        End If
        If TbComposicaoOutro2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbComposicaoOutro2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblComposicaoOutro2.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercOutro2", Convert.ToInt32(TbComposicaoOutro2.Text))
        End If
        If TbComposicaoOutro3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbComposicaoOutro3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblComposicaoOutro3.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercOutro3", Convert.ToInt32(TbComposicaoOutro3.Text))
        End If
        ' Each description is stored on its own, independently of whether the matching percentage
        ' above was filled in.
        If TbComposicaoTipoOutro1.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strDescOutro1", TbComposicaoTipoOutro1.Text)
        End If
        If TbComposicaoTipoOutro2.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strDescOutro2", TbComposicaoTipoOutro2.Text)
        End If
        If TbComposicaoTipoOutro3.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strDescOutro3", TbComposicaoTipoOutro3.Text)
        End If

        ' Elastane, cotton and polyester are each checked only for being an Integer. No range or
        ' total is enforced here, so values such as 150 or -5 pass and are stored.
        If TbElastane.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbElastane.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblElastane.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercElastane", Convert.ToInt32(TbElastane.Text))
        End If
        If TbCotton.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbCotton.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblCotton.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercCotton", Convert.ToInt32(TbCotton.Text))
        End If
        If TbPoliester.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbPoliester.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblPoliester.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intPercPoliester", Convert.ToInt32(TbPoliester.Text))
        End If
        ' Material notes are stored as free text, with no length or content check.
        If TbMateriaObs.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strMateriaObs", TbMateriaObs.Text)
        End If

        'Parametros de Impressao
        '-----------------------------------------------------------------------------------------------------------------------------------------
        If TbParImpDesignacaoPerfil.Text <> "" Then GetDadosUpdatedGlobal.AddField("strDesignacaoPerfil", TbParImpDesignacaoPerfil.Text)
        ' Print width is validated as a Double and named in the warning by its label caption.
        If TbParImpLarguraImpressao.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbParImpLarguraImpressao.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblParImpLarguraImpressao.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' This line passes the Double straight to Replace, so Visual Basic converts it to a
            ' string implicitly (which compiles only with Option Strict off). The result is the
            ' same culture-formatted text as the explicit CType form used for the other decimal
            ' fields, with any comma turned into a dot.
            GetDadosUpdatedGlobal.AddField("fltLarguraImp", Replace(Convert.ToDouble(TbParImpLarguraImpressao.Text), ",", "."))
        End If
        ' The four colour-balance values (black, cyan, magenta, yellow) are whole numbers. Each
        ' one is rejected on a parse failure and then stored as an Integer under its own key.
        If TbColorBalanceBlack.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorBalanceBlack.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblColorBalanceBlack.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorBalanceBlack", Convert.ToInt32(TbColorBalanceBlack.Text))
        End If
        If TbColorBalanceCyan.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorBalanceCyan.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblColorBalanceCyan.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorBalanceCyan", Convert.ToInt32(TbColorBalanceCyan.Text))
        End If
        If TbColorBalanceMagenta.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorBalanceMagenta.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblColorBalanceMagenta.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorBalanceMagenta", Convert.ToInt32(TbColorBalanceMagenta.Text))
        End If
        If TbColorBalanceYellow.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorBalanceYellow.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & LblColorBalanceYellow.Text, "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorBalanceYellow", Convert.ToInt32(TbColorBalanceYellow.Text))
        End If
        ' Multi-pass, quality and profile store only the selected text, with no id. They are
        ' skipped without a warning when nothing is selected.
        If CbParImpMultiPass.SelectedIndex <> -1 Then
            If CbParImpMultiPass.Text <> "" Then GetDadosUpdatedGlobal.AddField("strMPass", CbParImpMultiPass.Text)
        End If
        If CbParImpQualidade.SelectedIndex <> -1 Then
            If CbParImpQualidade.Text <> "" Then GetDadosUpdatedGlobal.AddField("strQualidade", CbParImpQualidade.Text)
        End If
        If CbParImpPerfil.SelectedIndex <> -1 Then
            If CbParImpPerfil.Text <> "" Then GetDadosUpdatedGlobal.AddField("strPerfil", CbParImpPerfil.Text)
        End If
        ' Protection paper, print paper, ink and machine all follow the same optional pattern: no
        ' warning when unselected, otherwise a list-position-plus-one id and the item text.
        If CbParImpPapelProtecao.SelectedIndex <> -1 Then
            If CbParImpPapelProtecao.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdPapelProtecao", CbParImpPapelProtecao.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strPapelProtecao", CbParImpPapelProtecao.Text)
            End If
        End If
        If CbParImpPapelImpressao.SelectedIndex <> -1 Then
            If CbParImpPapelImpressao.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdPapelImpressao", CbParImpPapelImpressao.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strPapelImpressao", CbParImpPapelImpressao.Text)
            End If
        End If
        If CbParImpTinta.SelectedIndex <> -1 Then
            If CbParImpTinta.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdTinta", CbParImpTinta.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strTinta", CbParImpTinta.Text)
            End If
        End If
        ' For example, selecting the first machine in the list (SelectedIndex 0) stores
        ' intIdMaquina = 1 and the machine's text as strMaquina.
        If CbParImpMaquina.SelectedIndex <> -1 Then
            If CbParImpMaquina.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdMaquina", CbParImpMaquina.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strMaquina", CbParImpMaquina.Text)
            End If
        End If

        'Parametros de Sublimação
        '-----------------------------------------------------------------------------------------------------------------------------------------
        If TbColorReplace1.Text <> "" Then GetDadosUpdatedGlobal.AddField("strColorInput1", TbColorReplace1.Text)
        ' The four colour-replacement input names are kept as free text; only their numeric
        ' companions further down are parsed.
        If TbColorReplace2.Text <> "" Then GetDadosUpdatedGlobal.AddField("strColorInput2", TbColorReplace2.Text)
        If TbColorReplace3.Text <> "" Then GetDadosUpdatedGlobal.AddField("strColorInput3", TbColorReplace3.Text)
        If TbColorReplace4.Text <> "" Then GetDadosUpdatedGlobal.AddField("strColorInput4", TbColorReplace4.Text)

        ' From here on every replacement box shows the same "Color Replacement" text when it
        ' fails, so the Focus call is what shows the user which of the many boxes was rejected.
        If TbColorReplaceOut_C1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_C1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Focus is moved before returning, so the caret lands in the invalid box while the
                ' warning's effect is still fresh.
                TbColorReplaceOut_C1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput1_C", Convert.ToInt32(TbColorReplaceOut_C1.Text))
        End If
        If TbColorReplaceOut_C2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_C2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_C2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput2_C", Convert.ToInt32(TbColorReplaceOut_C2.Text))
        End If
        If TbColorReplaceOut_C3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_C3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_C3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput3_C", Convert.ToInt32(TbColorReplaceOut_C3.Text))
        End If
        If TbColorReplaceOut_C4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_C4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_C4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput4_C", Convert.ToInt32(TbColorReplaceOut_C4.Text))
        End If

        ' The magenta outputs for slots 1 to 4 repeat the cyan pattern, stored as
        ' intColorOutputN_M.
        If TbColorReplaceOut_M1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_M1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_M1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput1_M", Convert.ToInt32(TbColorReplaceOut_M1.Text))
        End If
        If TbColorReplaceOut_M2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_M2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_M2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput2_M", Convert.ToInt32(TbColorReplaceOut_M2.Text))
        End If
        If TbColorReplaceOut_M3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_M3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_M3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput3_M", Convert.ToInt32(TbColorReplaceOut_M3.Text))
        End If
        If TbColorReplaceOut_M4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_M4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_M4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput4_M", Convert.ToInt32(TbColorReplaceOut_M4.Text))
        End If

        ' The yellow outputs for slots 1 to 4 are stored as intColorOutputN_Y.
        If TbColorReplaceOut_Y1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_Y1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_Y1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput1_Y", Convert.ToInt32(TbColorReplaceOut_Y1.Text))
        End If
        If TbColorReplaceOut_Y2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_Y2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_Y2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput2_Y", Convert.ToInt32(TbColorReplaceOut_Y2.Text))
        End If
        If TbColorReplaceOut_Y3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_Y3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_Y3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput3_Y", Convert.ToInt32(TbColorReplaceOut_Y3.Text))
        End If
        If TbColorReplaceOut_Y4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_Y4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_Y4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput4_Y", Convert.ToInt32(TbColorReplaceOut_Y4.Text))
        End If

        ' The black outputs for slots 1 to 4 are stored as intColorOutputN_K.
        If TbColorReplaceOut_K1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_K1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_K1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput1_K", Convert.ToInt32(TbColorReplaceOut_K1.Text))
        End If
        If TbColorReplaceOut_K2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_K2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_K2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput2_K", Convert.ToInt32(TbColorReplaceOut_K2.Text))
        End If
        If TbColorReplaceOut_K3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_K3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_K3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput3_K", Convert.ToInt32(TbColorReplaceOut_K3.Text))
        End If
        If TbColorReplaceOut_K4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplaceOut_K4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplaceOut_K4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorOutput4_K", Convert.ToInt32(TbColorReplaceOut_K4.Text))
        End If

        ' The B, R and G boxes are written under intColorInputN_* keys rather than output keys,
        ' but they use the same integer check and the same shared warning text.
        If TbColorReplace_B1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_B1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_B1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput1_B", Convert.ToInt32(TbColorReplace_B1.Text))
        End If
        If TbColorReplace_B2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_B2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_B2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput2_B", Convert.ToInt32(TbColorReplace_B2.Text))
        End If
        If TbColorReplace_B3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_B3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_B3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput3_B", Convert.ToInt32(TbColorReplace_B3.Text))
        End If
        If TbColorReplace_B4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_B4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_B4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput4_B", Convert.ToInt32(TbColorReplace_B4.Text))
        End If

        ' The R components for slots 1 to 4 are stored as intColorInputN_R.
        If TbColorReplace_R1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_R1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_R1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput1_R", Convert.ToInt32(TbColorReplace_R1.Text))
        End If
        If TbColorReplace_R2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_R2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_R2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput2_R", Convert.ToInt32(TbColorReplace_R2.Text))
        End If
        If TbColorReplace_R3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_R3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_R3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput3_R", Convert.ToInt32(TbColorReplace_R3.Text))
        End If
        If TbColorReplace_R4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_R4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_R4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput4_R", Convert.ToInt32(TbColorReplace_R4.Text))
        End If

        ' The G components for slots 1 to 4 are stored as intColorInputN_G, the last of the
        ' replacement fields.
        If TbColorReplace_G1.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_G1.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_G1.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput1_G", Convert.ToInt32(TbColorReplace_G1.Text))
        End If
        If TbColorReplace_G2.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_G2.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_G2.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput2_G", Convert.ToInt32(TbColorReplace_G2.Text))
        End If
        If TbColorReplace_G3.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_G3.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_G3.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput3_G", Convert.ToInt32(TbColorReplace_G3.Text))
        End If
        If TbColorReplace_G4.Text <> "" Then
            Try
                Dim temp As Integer = Convert.ToInt32(TbColorReplace_G4.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: Color Replacement", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbColorReplace_G4.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("intColorInput4_G", Convert.ToInt32(TbColorReplace_G4.Text))
        End If

        ' Print-parameter notes are collected here, after the sublimation colour fields, and only
        ' reach the object if no earlier field failed validation.
        If TbParImpObs.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strParImpObs", TbParImpObs.Text)
        End If

        If TbParSubObs.Text <> "" Then
            GetDadosUpdatedGlobal.AddField("strParSubObs", TbParSubObs.Text)
        End If
        ' Pressure, temperature and velocity all share one section-level warning text. Focus marks
        ' which of the three boxes failed.
        If TbParSubPressao.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbParSubPressao.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Parametros de Sublimação", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbParSubPressao.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' Stored like the other decimal values, with a dot decimal. For example, under a
            ' comma-decimal culture an entry of "2,5" becomes "2.5".
            GetDadosUpdatedGlobal.AddField("fltPressao", Replace(CType(Convert.ToDouble(TbParSubPressao.Text), String) & "", ",", "."))
        End If
        If TbParSubTemperatura.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbParSubTemperatura.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Parametros de Sublimação", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbParSubTemperatura.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltTemperatura", Replace(CType(Convert.ToDouble(TbParSubTemperatura.Text), String) & "", ",", "."))
        End If
        If TbParSubVelocidade.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbParSubVelocidade.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Parametros de Sublimação", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbParSubVelocidade.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltVelocidade", Replace(CType(Convert.ToDouble(TbParSubVelocidade.Text), String) & "", ",", "."))
        End If
        ' The sublimation machine is optional. Its id and text go under separate ...Sub keys so
        ' they do not overwrite intIdMaquina and strMaquina from the print section.
        If CbParSubMaquina.SelectedIndex <> -1 Then
            If CbParSubMaquina.Text <> "" Then
                GetDadosUpdatedGlobal.AddField("intIdMaquinaSub", CbParSubMaquina.SelectedIndex + 1)
                GetDadosUpdatedGlobal.AddField("strMaquinaSub", CbParSubMaquina.Text)
            End If
        End If

        'Consumos
        '-----------------------------------------------------------------------------------------------------------------------------------------
        If TbConsSimLarguraImp.Text <> "" Then
            ' Every consumption field is a Double, stored as a dot-decimal string, and uses the
            ' same "Consumos" warning text, with Focus showing which box was rejected.
            Try
                Dim temp As Double = Convert.ToDouble(TbConsSimLarguraImp.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsSimLarguraImp.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltLarguraImpressa", Replace(CType(Convert.ToDouble(TbConsSimLarguraImp.Text), String) & "", ",", "."))
        End If
        ' Ink consumption is recorded per colour (C, M, Y, K), each under its own
        ' fltConsTintaAmostras_ key.
        If TbConsTintaCyan.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsTintaCyan.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsTintaCyan.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltConsTintaAmostras_C", Replace(CType(Convert.ToDouble(TbConsTintaCyan.Text), String) & "", ",", "."))
        End If
        If TbConsTintaMagenta.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsTintaMagenta.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsTintaMagenta.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltConsTintaAmostras_M", Replace(CType(Convert.ToDouble(TbConsTintaMagenta.Text), String) & "", ",", "."))
        End If
        If TbConsTintaYellow.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsTintaYellow.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsTintaYellow.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltConsTintaAmostras_Y", Replace(CType(Convert.ToDouble(TbConsTintaYellow.Text), String) & "", ",", "."))
        End If
        If TbConsTintaBlack.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsTintaBlack.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsTintaBlack.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltConsTintaAmostras_K", Replace(CType(Convert.ToDouble(TbConsTintaBlack.Text), String) & "", ",", "."))
        End If
        ' The ordered quantity is stored as a decimal string, so fractional quantities such as
        ' "12,5" are kept rather than rejected.
        If TbConsSimQtdEnc.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsSimQtdEnc.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsSimQtdEnc.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltQtdEncomendada", Replace(CType(Convert.ToDouble(TbConsSimQtdEnc.Text), String) & "", ",", "."))
        End If
        ' Ink cost uses the explicit CType conversion, while the two paper costs below rely on
        ' implicit conversion; both produce the same stored text.
        If TbConsCustoConsTinta.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsCustoConsTinta.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsCustoConsTinta.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            GetDadosUpdatedGlobal.AddField("fltCustoTinta", Replace(CType(Convert.ToDouble(TbConsCustoConsTinta.Text), String) & "", ",", "."))
        End If
        If TbConsCustoConsPapelImp.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsCustoConsPapelImp.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsCustoConsPapelImp.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' The Double is converted implicitly to a string for Replace, giving the same
            ' culture-formatted text with commas turned into dots.
            GetDadosUpdatedGlobal.AddField("fltCustoPapelImp", Replace(Convert.ToDouble(TbConsCustoConsPapelImp.Text), ",", "."))
        End If
        If TbConsCustoConsPapelProt.Text <> "" Then
            Try
                Dim temp As Double = Convert.ToDouble(TbConsCustoConsPapelProt.Text)
            Catch ex As Exception
                MessageBox.Show(ErrorVal & " | Campo: " & "Consumos", "Aviso", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TbConsCustoConsPapelProt.Focus()
                flag = False
                Return GetDadosUpdatedGlobal
            End Try
            ' This is the last field. When it passes, the function ends and returns the filled
            ' object with flag left as the caller set it, which is the only way a successful pass
            ' is signalled.
            GetDadosUpdatedGlobal.AddField("fltCustoPapelProt", Replace(Convert.ToDouble(TbConsCustoConsPapelProt.Text), ",", "."))
        End If
    End Function

#End Region 'Update Fields

End Class
