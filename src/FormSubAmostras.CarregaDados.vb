' Fills the sub-sample form's controls from one row of the M18_SubAmostrasLin table, chosen by its
' intid value. CarregaDadosGlobal opens its own connection, runs a parameterised select and copies
' each column into a text box, check box, label, date picker or combo box. The columns cover
' general info, material composition, print parameters, four colour-replace slots, sublimation
' parameters and ink and cost figures. Each column is copied inside its own Try/Catch that
' discards the error, so one bad, NULL or missing value only skips that control and the rest still
' load. A skipped control keeps whatever it showed before the call.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports Eticadata.BaseCode
Imports Eticadata.ERP


Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the row whose intid equals id into the form and returns nothing. No error reaches the
    ''' caller: a failure to connect or query is swallowed by the outer Catch. An id with no row
    ''' leaves every control as it was. It writes to the form's controls directly, so it must run on
    ''' the UI thread like any other WinForms control access.
    ''' </summary>
    Public Sub CarregaDadosGlobal(id As Integer)

        '****** Esta funcao carrega a informacao da linha da subamostra ******

        Dim cnSBbs5 As New SqlConnection(Class_RstGlobais.conexao)
        ' The outer Try covers opening, querying and reading. Its Finally disposes the connection
        ' whether or not anything failed.
        Try
            cnSBbs5.Open()
            ' select * returns every column, so each name looked up below only has to exist in the
            ' table. If a column is renamed or dropped, only the block that reads it fails, and it
            ' fails silently.
            Dim sqlSbb As New SqlCommand("select * from M18_SubAmostrasLin where intid=@id", cnSBbs5)
            ' Passing id as a parameter keeps it out of the SQL text. AddWithValue infers the
            ' parameter type from the Integer argument.
            sqlSbb.Parameters.AddWithValue("@id", id)
            Dim drSbb As SqlDataReader
            drSbb = sqlSbb.ExecuteReader()

            ' With no matching row HasRows is False, and the method ends without touching any
            ' control.
            If drSbb.HasRows Then
                ' If more than one row shared this intid, each would overwrite the previous one's
                ' values, so the controls would end up holding the last row read.
                While drSbb.Read

                    '*** INFO SUBAMOSTRAS

                    '//Obs:
                    Try
                        ' Under late binding the column value is converted to String on
                        ' assignment. A NULL column (DBNull) fails that conversion, the Catch
                        ' drops the error, and the text box keeps its prior text. The same holds
                        ' for every plain assignment below that does not call .ToString.
                        tbInfoObs.Text = drSbb("strInfoObs")
                    Catch ex As Exception
                    End Try

                    '//Data:
                    Try
                        ' Sets the picker through its Text, which parses the date's text form. The
                        ' Value assignment further down sets the same column again as a DateTime.
                        DtpInfoData.Text = drSbb("dtmRegisto")
                    Catch ex As Exception
                    End Try

                    '//SubContrato
                    Try
                        TbInfoSubContrato.Text = drSbb("strSubContrato")
                    Catch ex As Exception
                    End Try

                    '//Ficheiro impressao
                    Try
                        TbInfoFicheiroImpressao.Text = drSbb("strFicheiroImpressao")
                    Catch ex As Exception
                    End Try

                    '//Versao bloqueada
                    Try
                        Dim valID As Boolean
                        ' The bit column is converted to Boolean through late binding, so 1 gives
                        ' True and 0 gives False. NULL throws and leaves the check box unchanged.
                        ' The bitOcsRcs block below follows the same rule.
                        valID = drSbb("bitVersaoBloqueada")
                        ChkInfoBloqueada.Checked = valID
                    Catch ex As Exception
                    End Try

                    '//bitOcsRcs
                    Try
                        Dim valID As Boolean
                        valID = drSbb("bitOcsRcs")
                        ChkInfoOcsRcs.Checked = valID
                    Catch ex As Exception
                    End Try

                    '//GuiasEntrada 
                    Try
                        TbInfoGuiasEntrada.Text = drSbb("strGuiasEntrada")
                    Catch ex As Exception
                    End Try

                    '//Estado
                    Try
                        Dim valID As Integer = -1
                        Try
                            ' The stored id becomes a list position by subtracting 1. For example,
                            ' intIdEstado 3 selects index 2, the third item. A NULL id makes the
                            ' subtraction or the conversion throw, so the inner Catch falls back
                            ' to -1.
                            valID = Convert.ToInt32(drSbb("intIdEstado") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        ' An index of -1 clears the selection, and a stored id of 0 also produces
                        ' -1. An id greater than the item count gives an out-of-range index, so
                        ' the setter throws and the outer Catch leaves the previous selection in
                        ' place. Because index equals id minus one, every combo filled this way
                        ' shows the right entry only if its items were loaded in id order before
                        ' this method runs.
                        CbInfoEstado.SelectedIndex = valID
                    Catch ex As Exception
                    End Try


                    '//Artigo encomenda
                    Try
                        TbInfoArtigoEnc.Text = drSbb("strArtigoEnc")
                    Catch ex As Exception
                    End Try

                    '//Certificacao
                    Try
                        Dim valID As String = ""
                        Try
                            ' If the column is NULL this assignment throws, so valID falls back to
                            ' an empty string. The combo text is then cleared rather than left
                            ' showing the previous row's value.
                            valID = drSbb("strTipoCertificacao")
                        Catch ex As Exception
                            valID = ""
                        End Try
                        ' This combo is set by text rather than by index, unlike the id-mapped
                        ' combos around it.
                        CbInfoCertificacao.Text = valID
                    Catch ex As Exception
                    End Try

                    '//Tipo sublimado
                    Try
                        Dim valID As Integer = -1
                        Try
                            ' Uses the same id-minus-one mapping as the state combo:
                            ' intIdTipoSublimado 1 selects index 0, and NULL clears the selection.
                            valID = Convert.ToInt32(drSbb("intIdTipoSublimado") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        CbInfoTipoSub.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//data
                    Try
                        ' Assigns the DateTime straight to Value, with no text parsing. If the
                        ' date is NULL this throws, and the picker keeps whatever the earlier Text
                        ' assignment left.
                        DtpInfoData.Value = drSbb("dtmRegisto")
                    Catch ex As Exception
                    End Try

                    '//User edicao
                    Try
                        ' A NULL user name leaves the label showing the previous editor's name.
                        LblInfoUserEdicao.Text = drSbb("strUserAlteracao")
                    Catch ex As Exception
                    End Try

                    '//Data edicao
                    Try
                        ' The date becomes label text through VB's late-bound String conversion,
                        ' so its format follows the current culture's settings.
                        LblInfoDataEdicao.Text = drSbb("dtmAlteracao")
                    Catch ex As Exception
                    End Try

                    '//OS_PO
                    Try
                        TbInfoOsPo.Text = drSbb("strOS_PO")
                    Catch ex As Exception
                    End Try

                    '//Numero de versao
                    Try
                        ' The integer version number is converted to its decimal text, so 3 shows
                        ' as "3". NULL leaves the old number in place.
                        TbInfoVersaoNum.Text = drSbb("intNumVersao")
                    Catch ex As Exception
                    End Try

                    '//Designacao tipo versao
                    Try
                        TbInfoTipoVersao.Text = drSbb("strTipoVersao")
                    Catch ex As Exception
                    End Try

                    '//*************** MATERIAL **************

                    '//Observacoes
                    Try
                        ' This is the only block that resets its control on failure. A NULL or
                        ' missing observations column therefore shows an empty box instead of the
                        ' previous row's text.
                        TbMateriaObs.Text = drSbb("strMateriaObs")
                    Catch ex As Exception
                        TbMateriaObs.Text = ""
                    End Try


                    '//Lado de sublimacao
                    Try
                        Dim valID As Integer = -1
                        Try
                            valID = Convert.ToInt32(drSbb("intIdLadoSublimar") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        ' Lado de sublimacao uses the id-minus-one mapping: intIdLadoSublimar 2
                        ' selects index 1, and an id beyond the list keeps the old selection.
                        CbLadoSublimar.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//Largura materia
                    Try
                        ' Calling .ToString on DBNull gives an empty string instead of throwing,
                        ' so fields read this way are blanked when NULL. Numbers are formatted
                        ' with the current culture, so 1.5 displays as "1,5" where the comma is
                        ' the decimal separator.
                        TbLarguraMateria.Text = drSbb("fltLarguraMateria").ToString
                    Catch ex As Exception
                    End Try

                    '//Referência Cliente
                    Try
                        TbMateriaArtigoCliente.Text = drSbb("strArtigoCliente")
                    Catch ex As Exception
                    End Try


                    '//Percentagem outro 3
                    Try
                        ' The composition percentages are read without .ToString. A NULL
                        ' percentage therefore leaves the previous figure in its box instead of
                        ' blanking it.
                        TbComposicaoOutro3.Text = drSbb("intPercOutro3")
                    Catch ex As Exception
                    End Try

                    '//Designacao do tipo de outro 3
                    Try
                        TbComposicaoTipoOutro3.Text = drSbb("strDescOutro3")
                    Catch ex As Exception
                    End Try

                    '//Percentagem outro 2
                    Try
                        TbComposicaoOutro2.Text = drSbb("intPercOutro2")
                    Catch ex As Exception
                    End Try

                    '//Designacao do tipo de outro 2
                    Try
                        TbComposicaoTipoOutro2.Text = drSbb("strDescOutro2")
                    Catch ex As Exception
                    End Try

                    '//Percentagem outro 1
                    Try
                        TbComposicaoOutro1.Text = drSbb("intPercOutro1")
                    Catch ex As Exception
                    End Try

                    '//Designacao do tipo de outro 1
                    Try
                        TbComposicaoTipoOutro1.Text = drSbb("strDescOutro1")
                    Catch ex As Exception
                    End Try

                    '//Total de composicao
                    Try
                        TbTotalComposicao.Text = drSbb("")
                    Catch ex As Exception
                    End Try

                    '//Percentagem de elastano
                    Try
                        ' Elastane, cotton and polyester use the same plain assignment as the
                        ' three other-material percentages. Nothing here adds the percentages
                        ' together or checks that they reach 100.
                        TbElastane.Text = drSbb("intPercElastane")
                    Catch ex As Exception
                    End Try

                    '//Percentagem de Cotton
                    Try
                        TbCotton.Text = drSbb("intPercCotton")
                    Catch ex As Exception
                    End Try

                    '//Percentagem de Poliester
                    Try
                        TbPoliester.Text = drSbb("intPercPoliester")
                    Catch ex As Exception
                    End Try

                    '//*************** PARAMETRO DE IMPRESSAO **************

                    '//Observacoes
                    Try
                        TbParImpObs.Text = drSbb("strParImpObs")
                    Catch ex As Exception
                    End Try

                    '//Designacao do perfil
                    Try
                        TbParImpDesignacaoPerfil.Text = drSbb("strDesignacaoPerfil")
                    Catch ex As Exception
                    End Try


                    '//Largura de impressao
                    Try
                        ' The print width uses .ToString, so a NULL width empties the box instead
                        ' of keeping the old figure.
                        TbParImpLarguraImpressao.Text = drSbb("fltLarguraImp").ToString
                    Catch ex As Exception
                    End Try

                    '//Color_balance_black
                    Try
                        ' The four colour-balance values are formatted with .ToString, so each
                        ' NULL balance empties its box. The black, yellow, magenta and cyan blocks
                        ' are independent, and one failing does not stop the others.
                        TbColorBalanceBlack.Text = drSbb("intColorBalanceBlack").ToString
                    Catch ex As Exception
                    End Try

                    '//Color_balance_yellow
                    Try
                        TbColorBalanceYellow.Text = drSbb("intColorBalanceYellow").ToString
                    Catch ex As Exception
                    End Try

                    '//Color_balance_magenta
                    Try
                        TbColorBalanceMagenta.Text = drSbb("intColorBalanceMagenta").ToString
                    Catch ex As Exception
                    End Try

                    '//Color_balance_cyan
                    Try
                        TbColorBalanceCyan.Text = drSbb("intColorBalanceCyan").ToString
                    Catch ex As Exception
                    End Try

                    '//MultiPass
                    Try
                        Dim valID As String = ""
                        Dim itemBusca As Integer
                        Try
                            ' If the column is NULL the assignment throws, and valID falls back to
                            ' an empty string before the search.
                            valID = drSbb("strMPass")
                        Catch ex As Exception
                            valID = ""
                        End Try
                        ' FindString returns the index of the first item whose text begins with
                        ' valID, ignoring case, or -1 when none does. If two items start with the
                        ' stored text, the one earlier in the list is chosen.
                        itemBusca = CbParImpMultiPass.FindString(valID)
                        ' Unlike the id-mapped combos, a text with no match leaves the current
                        ' selection unchanged instead of clearing it. The quality and profile
                        ' combos below follow the same rule.
                        If itemBusca <> -1 Then CbParImpMultiPass.SelectedIndex = itemBusca
                    Catch ex As Exception
                    End Try

                    '//Qualidade
                    Try
                        Dim valID As String = ""
                        Dim itemBusca As Integer
                        Try
                            valID = drSbb("strQualidade")
                        Catch ex As Exception
                            valID = ""
                        End Try
                        itemBusca = CbParImpQualidade.FindString(valID)
                        If itemBusca <> -1 Then CbParImpQualidade.SelectedIndex = itemBusca
                    Catch ex As Exception
                    End Try

                    '//Perfil
                    Try
                        Dim valID As String = ""
                        Dim itemBusca As Integer
                        Try
                            valID = drSbb("strPerfil")
                        Catch ex As Exception
                            valID = ""
                        End Try
                        itemBusca = CbParImpPerfil.FindString(valID)
                        If itemBusca <> -1 Then CbParImpPerfil.SelectedIndex = itemBusca
                    Catch ex As Exception
                    End Try

                    '//Papel de protecao
                    Try
                        Dim valID As Integer = -1
                        Try
                            ' Protection paper uses the id-minus-one mapping: intIdPapelProtecao 2
                            ' selects index 1, and NULL clears the combo.
                            valID = Convert.ToInt32(drSbb("intIdPapelProtecao") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        CbParImpPapelProtecao.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//Papel de impressao
                    Try
                        Dim valID As Integer = -1
                        Try
                            valID = Convert.ToInt32(drSbb("intIdPapelImpressao") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        ' Print paper, ink and machine repeat the same mapping, each with its own
                        ' id column and combo.
                        CbParImpPapelImpressao.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//Tinta
                    Try
                        Dim valID As Integer = -1
                        Try
                            valID = Convert.ToInt32(drSbb("intIdTinta") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        CbParImpTinta.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//Maquina
                    Try
                        Dim valID As Integer = -1
                        Try
                            valID = Convert.ToInt32(drSbb("intIdMaquina") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        CbParImpMaquina.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//Color Replace 1
                    Try
                        ' Each colour-replace slot loads a text input colour, then its R, G and B
                        ' input components, then C, M, Y and K output values. Only the text name
                        ' is a plain assignment, so a NULL name keeps the old text while NULL
                        ' numbers blank their boxes.
                        TbColorReplace1.Text = drSbb("strColorInput1")
                    Catch ex As Exception
                    End Try

                    '//color_input1_r
                    Try
                        ' The input components are shown with .ToString exactly as stored. No
                        ' range check is made here, so any integer in the column appears as it is.
                        TbColorReplace_R1.Text = drSbb("intColorInput1_R").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input1_g
                    Try
                        TbColorReplace_G1.Text = drSbb("intColorInput1_G").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input1_b
                    Try
                        TbColorReplace_B1.Text = drSbb("intColorInput1_B").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output1_c
                    Try
                        ' The CMYK output values are read the same way as the RGB inputs. Each is
                        ' converted on its own, so a bad value in one channel leaves the other
                        ' channels loaded.
                        TbColorReplaceOut_C1.Text = drSbb("intColorOutput1_C").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output1_m
                    Try
                        TbColorReplaceOut_M1.Text = drSbb("intColorOutput1_M").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output1_y
                    Try
                        TbColorReplaceOut_Y1.Text = drSbb("intColorOutput1_Y").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output1_k
                    Try
                        TbColorReplaceOut_K1.Text = drSbb("intColorOutput1_K").ToString
                    Catch ex As Exception
                    End Try


                    '//Color Replace 2
                    Try
                        ' Slot 2 repeats slot 1's pattern with columns and controls numbered 2.
                        ' Adding a slot means adding matching columns, controls and blocks in the
                        ' same pattern.
                        TbColorReplace2.Text = drSbb("strColorInput2")
                    Catch ex As Exception
                    End Try

                    '//color_input2_r
                    Try
                        TbColorReplace_R2.Text = drSbb("intColorInput2_R").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input2_g
                    Try
                        TbColorReplace_G2.Text = drSbb("intColorInput2_G").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input2_b
                    Try
                        TbColorReplace_B2.Text = drSbb("intColorInput2_B").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output2_c
                    Try
                        TbColorReplaceOut_C2.Text = drSbb("intColorOutput2_C").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output2_m
                    Try
                        TbColorReplaceOut_M2.Text = drSbb("intColorOutput2_M").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output2_y
                    Try
                        TbColorReplaceOut_Y2.Text = drSbb("intColorOutput2_Y").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output2_k
                    Try
                        TbColorReplaceOut_K2.Text = drSbb("intColorOutput2_K").ToString
                    Catch ex As Exception
                    End Try


                    '//Color Replace 3
                    Try
                        ' Slot 3 follows the same column-to-control pairing, suffixed 3.
                        TbColorReplace3.Text = drSbb("strColorInput3")
                    Catch ex As Exception
                    End Try

                    '//color_input3_r
                    Try
                        TbColorReplace_R3.Text = drSbb("intColorInput3_R").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input3_g
                    Try
                        TbColorReplace_G3.Text = drSbb("intColorInput3_G").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input3_b
                    Try
                        TbColorReplace_B3.Text = drSbb("intColorInput3_B").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output3_c
                    Try
                        TbColorReplaceOut_C3.Text = drSbb("intColorOutput3_C").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output3_m
                    Try
                        TbColorReplaceOut_M3.Text = drSbb("intColorOutput3_M").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output3_y
                    Try
                        TbColorReplaceOut_Y3.Text = drSbb("intColorOutput3_Y").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output3_k
                    Try
                        TbColorReplaceOut_K3.Text = drSbb("intColorOutput3_K").ToString
                    Catch ex As Exception
                    End Try

                    '//Color Replace 4
                    Try
                        ' Slot 4 is the last colour-replace slot read. Its controls use the suffix
                        ' 4.
                        TbColorReplace4.Text = drSbb("strColorInput4")
                    Catch ex As Exception
                    End Try

                    '//color_input4_r
                    Try
                        TbColorReplace_R4.Text = drSbb("intColorInput4_R").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input4_g
                    Try
                        TbColorReplace_G4.Text = drSbb("intColorInput4_G").ToString
                    Catch ex As Exception
                    End Try

                    '//color_input4_b
                    Try
                        TbColorReplace_B4.Text = drSbb("intColorInput4_B").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output4_c
                    Try
                        TbColorReplaceOut_C4.Text = drSbb("intColorOutput4_C").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output4_m
                    Try
                        TbColorReplaceOut_M4.Text = drSbb("intColorOutput4_M").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output4_y
                    Try
                        TbColorReplaceOut_Y4.Text = drSbb("intColorOutput4_Y").ToString
                    Catch ex As Exception
                    End Try

                    '//color_output4_k
                    Try
                        TbColorReplaceOut_K4.Text = drSbb("intColorOutput4_K").ToString
                    Catch ex As Exception
                    End Try

                    '//Observacoes
                    Try
                        ' Sublimation parameters start here. They have their own observations
                        ' column, separate from the print-parameter observations loaded above.
                        TbParSubObs.Text = drSbb("strParSubObs")
                    Catch ex As Exception
                    End Try

                    '//Pressao
                    Try
                        ' Pressure, temperature and speed are formatted with .ToString and the
                        ' current culture, and each is blanked when NULL.
                        TbParSubPressao.Text = drSbb("fltPressao").ToString
                    Catch ex As Exception
                    End Try

                    '//Temperatura
                    Try
                        TbParSubTemperatura.Text = drSbb("fltTemperatura").ToString
                    Catch ex As Exception
                    End Try

                    '//Velocidade 
                    Try
                        TbParSubVelocidade.Text = drSbb("fltVelocidade").ToString
                    Catch ex As Exception
                    End Try

                    '//maquina
                    Try
                        Dim valID As Integer = -1
                        Try
                            ' The sublimation machine comes from its own id column, separate from
                            ' the print machine's id. It is mapped into CbParSubMaquina as id
                            ' minus one.
                            valID = Convert.ToInt32(drSbb("intIdMaquinaSub") - 1)
                        Catch ex As Exception
                            valID = -1
                        End Try
                        CbParSubMaquina.SelectedIndex = valID
                    Catch ex As Exception
                    End Try

                    '//fltConsTintaAmostras_K
                    Try
                        ' Ink consumption per colour is displayed as stored in the row. Nothing
                        ' here recalculates it from the colour balances or the print width.
                        TbConsTintaBlack.Text = drSbb("fltConsTintaAmostras_K").ToString
                    Catch ex As Exception
                    End Try

                    '//fltConsTintaAmostras_C
                    Try
                        TbConsTintaCyan.Text = drSbb("fltConsTintaAmostras_C").ToString
                    Catch ex As Exception
                    End Try

                    '//fltConsTintaAmostras_M
                    Try
                        TbConsTintaMagenta.Text = drSbb("fltConsTintaAmostras_M").ToString
                    Catch ex As Exception
                    End Try

                    '//fltConsTintaAmostras_Y
                    Try
                        TbConsTintaYellow.Text = drSbb("fltConsTintaAmostras_Y").ToString
                    Catch ex As Exception
                    End Try

                    '//fltCustoTinta
                    Try
                        ' The ink and paper costs come straight from their columns, formatted with
                        ' the current culture, and are not derived from the consumption figures.
                        TbConsCustoConsTinta.Text = drSbb("fltCustoTinta").ToString
                    Catch ex As Exception
                    End Try

                    '//fltCustoPapelImp
                    Try
                        TbConsCustoConsPapelImp.Text = drSbb("fltCustoPapelImp").ToString
                    Catch ex As Exception
                    End Try

                    '//fltCustoPapelProt
                    Try
                        TbConsCustoConsPapelProt.Text = drSbb("fltCustoPapelProt").ToString
                    Catch ex As Exception
                    End Try

                    '//fltQtdEncomendada
                    Try
                        ' The ordered quantity and printed width fill the two simulation text
                        ' boxes as stored, and a NULL value blanks its box.
                        TbConsSimQtdEnc.Text = drSbb("fltQtdEncomendada").ToString
                    Catch ex As Exception
                    End Try

                    '//fltLarguraImpressa
                    Try
                        TbConsSimLarguraImp.Text = drSbb("fltLarguraImpressa").ToString
                    Catch ex As Exception
                    End Try

                End While
            End If
        Catch ex As Exception

        Finally
            ' Runs on every path, including when Open itself failed, so each call releases the
            ' connection it created. Without it, repeated loads would leave connections open until
            ' garbage collection reclaimed them.
            cnSBbs5.Dispose()
        End Try

    End Sub

End Class
