' Event handlers for the header fields of an accounting entry form: the second protocol series and
' number, the customer/supplier account, the document total in local and foreign currency, and the
' match series, number and year. Each Validated handler stops when oClePrin is missing or its
' bNonValidare or bInApri flag is set, then passes the value to the same-named method on oClePrin
' and restores OldEditValue when that method returns False. Enter handlers save the entry value
' (lNumpro2Enter, lContoEnter) so that Leave and Validated can tell whether it changed. While a
' document is open, Enter disables the navigation toolbar and Leave re-enables nothing but resets
' nNavigdoc. Each handler wraps its work in Try and reports exceptions through GestError.
Imports SytaVan.CLN__STD
Imports System.Windows.Forms

Partial Public Class FRMCGPRIN

    Inherits FRM__CHIL
    ''' <summary>
    ''' Set to 1 when edConto, edTotdoc or edTotdocv gets focus on an open document, and back to 0
    ''' when it loses focus.
    ''' </summary>
    Public nNavigdoc As Integer

    Public Overridable Sub edAlfpro2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edAlfpro2.Validated
        Dim strTest As String = ""
        Try
            ' Series normalisation runs before the guards, so it also applies while opening or
            ' with validation suppressed; the text is reassigned only when the result differs.
            strTest = TestSerieMaxLen(edAlfpro2.Text, False)
            If strTest <> edAlfpro2.Text Then edAlfpro2.Text = strTest
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' An empty series becomes a single space and the handler exits at once, so the
            ' protocol number is not recomputed on this pass; lowercase text is treated the same
            ' way after uppercasing.
            If edAlfpro2.Text = "" Then
                edAlfpro2.Text = " " : Exit Sub
            ElseIf edAlfpro2.Text <> edAlfpro2.Text.ToUpper Then
                edAlfpro2.Text = edAlfpro2.Text.ToUpper : Exit Sub
            ElseIf edAlfpro2.Text <> NTSCStr(edAlfpro2.OldEditValue) Then
                If Not oClePrin.bInApri Then oClePrin.edAlfpro2_Validated(edAlfpro2.Text)
            End If
            ' The number is recomputed only when the series differs from the text at entry and the
            ' field is enabled. RitornaNumPro gets register type strTregiva2, the series, register
            ' edRegiva2 and the literal 2 used by every second-protocol call in this file.
            If edAlfpro2.Text <> edAlfpro2.NTSTextEnter And edAlfpro2.Enabled Then
                If Not oClePrin.bInApri Then
                    edNumpro2.Text = oClePrin.RitornaNumPro(oClePrin.strTregiva2, edAlfpro2.Text, NTSCInt(edRegiva2.Text), 2).ToString
                End If
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    Public Overridable Sub edNumpro2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNumpro2.Enter
        Try
            ' A zero number on entry is replaced with a proposed one, and bForzaProt2 is cleared
            ' because the user has not chosen this number.
            If NTSCInt(edNumpro2.Text) = 0 Then
                edNumpro2.Text = oClePrin.RitornaNumPro(oClePrin.strTregiva2, edAlfpro2.Text, NTSCInt(edRegiva2.Text), 2).ToString()
                oClePrin.bForzaProt2 = False
            End If
            ' Entry value compared by edNumpro2_Leave and restored by edNumpro2_Validated.
            lNumpro2Enter = NTSCInt(edNumpro2.Text)
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub edNumpro2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNumpro2.Leave
        Try
            ' Marks the number as forced only for a new document whose nonzero entry number the
            ' user changed; for example entry 15, exit 20 sets it, while entry 0 leaves it
            ' untouched.
            If oClePrin.bNew And NTSCInt(edNumpro2.Text) <> lNumpro2Enter And lNumpro2Enter <> 0 Then
                oClePrin.bForzaProt2 = True
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub edNumpro2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNumpro2.Validated

        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' When strObbnpro is "S", a zero number in an enabled field is refused: the entry
            ' value (not OldEditValue) comes back and oClePrin is not notified.
            If oClePrin.strObbnpro = "S" And NTSCInt(edNumpro2.Text()) = 0 And edNumpro2.Enabled Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127984892095468750, "Numero protocollo 2 obbligatorio"))

                edNumpro2.Text = NTSCStr(lNumpro2Enter) : Exit Sub
            End If

            ' Both new and previous numbers go to oClePrin so it can act on the change.
            oClePrin.edNumpro2_Validated(NTSCInt(edNumpro2.Text), NTSCInt(edNumpro2.OldEditValue))
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edConto_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edConto.Enter
        Try
            ' Unlike edTotdoc_Enter, nothing is done while the document is being opened.
            If oClePrin.bInApri Then Exit Sub
            ' The help line comes from column cs_helpriga of the CAUCSET row at index nCsrigaCF.
            lbHelp.Text = dsPrin.Tables("CAUCSET").Rows(oClePrin.nCsrigaCF)("cs_helpriga").ToString
            If oClePrin.bOpen Then
                nNavigdoc = 1
                GctlSetVisEnab(tlbNavigazione, False)
            End If
            ' -999999999 is the marker left by edConto_Validated when validation ended in the
            ' zoom; keeping it here makes the later comparison with the account always see a
            ' change, so payment and bank fields get refreshed after a zoom pick.
            If lContoEnter <> -999999999 Then
                lContoEnter = NTSCInt(edConto.Text)
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edConto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edConto.Leave
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' oClePrin.edConto_Leave gets the raw text before Validated runs.
            If oClePrin.bOpen Then tlbNavigazione.Enabled = False : nNavigdoc = 0
            oClePrin.edConto_Leave(edConto.Text)
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edConto_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edConto.Validated
        Dim strNote As String = ""
        Dim strCrit As String = ""
        Dim codPag As Integer = 0
        Dim codBanc As Integer = 0
        Dim blk As CLE__PATB
        Dim dsDICH As DataSet = Nothing
        ' Created before Try and used only as the parameter block for the declaration zoom.
        blk = New CLE__PATB()
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' Validation inside the zoom is deferred: the marker is set and, since Finally keeps
            ' it, survives until the next Enter and Validated.
            If edConto.NTSInZoom_gest Then lContoEnter = -999999999 : Exit Sub
            ' With no causal code there is nothing to check the account against.
            If NTSCInt(edCausale.Text) = 0 Then Exit Sub
            ' The locals strCrit, strNote, codPag and codBanc are read afterwards as results of
            ' this call.
            If oClePrin.edConto_Validated(edConto.Text, strCrit, strNote, codPag, codBanc) = False Then
                ' On rejection focus goes back to the account, and description, balance, payment
                ' and bank fields are cleared so no data from a previous account remains.
                edConto.Focus()
                bChange = False
                lbConto.Text = "" : edSaldo.Text = "0"
                edCodpaga.Text = "0"
                edCodbanc.Text = "0"
                lbCodpaga.Text = ""
                lbCodbanc.Text = ""
            Else
                lbHelp.Text = ""
                ' Description, payment and bank are overwritten only when the account differs from
                ' its entry value, so re-validating the same account keeps manual edits; calling
                ' their Validated handlers refreshes their labels.
                If NTSCInt(edConto.Text) <> lContoEnter Then
                    lbConto.Text = strCrit
                    edCodpaga.Text = codPag.ToString
                    edCodbanc.Text = codBanc.ToString
                    edCodpaga_Validated(edCodpaga, Nothing)
                    edCodbanc_Validated(edCodbanc, Nothing)

                End If
                ' nVisSaldoConto 1 shows the balance for any account, 2 only when strTipoContoCf
                ' is "F" or "C"; any other value shows 0.
                If nVisSaldoConto = 1 Or (nVisSaldoConto = 2 And (oClePrin.strTipoContoCf = "F" Or oClePrin.strTipoContoCf = "C")) Then
                    edSaldo.Text = oClePrin.CalcolaSaldoAttuale(NTSCInt(edConto.Text)).ToString
                Else
                    edSaldo.Text = "0"
                End If
                SetColumnIva()
                ' Notes pop up only for a new document, when the account differs from
                ' OldEditValue, strVisNoteConto is "S" and notes exist.
                If oClePrin.bNew And NTSCInt(edConto.Text) <> NTSCInt(edConto.OldEditValue) Then
                    If strVisNoteConto = "S" Then
                        If strNote <> "" Then
                            NTSBigBox(strNote, "Note Clienti/Fornitori", 0, True, True, False)
                        End If
                    End If
                End If
                ' With a currency set, focus moves to the currency total when it is visible and
                ' enabled.
                If NTSCInt(edValuta.Text) > 0 Then
                    If edTotdocv.Visible And edTotdocv.Enabled Then
                        edTotdocv.Focus()
                    End If
                End If
            End If
            ' Runs for accepted and rejected accounts alike, as does adding the virtual
            ' customer/supplier row.
            If edConto.Text <> NTSCStr(edConto.OldEditValue) Then
                CorreggiDescrGr()
            End If
            AggiungiRigaVirtualeCliForn()
            lContoEnter = 0
            ' The declaration lookup runs at most once per account change: bContoCambiato is
            ' cleared and nUltContoZoom remembers the account, so validating the same account
            ' again skips it.
            If oClePrin.bModDII Then
                If bContoCambiato Then
                    If NTSCInt(edConto.Text) <> 0 And NTSCInt(edConto.Text) <> nUltContoZoom Then
                        If oClePrin.IsSoggettoconDichiarazioni(NTSCInt(edConto.Text)) Then
                            If oClePrin.GetDichint(dsDICH, NTSCInt(edConto.Text), edDatreg.Text) Then
                                ' With automatic selection on and exactly one declaration, its
                                ' number and year are taken directly; otherwise the ZOOMDICHINT
                                ' zoom opens seeded with the current number, year, account,
                                ' registration date and the loaded dataset.
                                If oClePrin.bSelDichAutomaticamente And dsDICH.Tables("DICHINT").Rows.Count = 1 Then
                                    oClePrin.lNumDic = NTSCInt(dsDICH.Tables("DICHINT").Rows(0).Item("di_numero"))
                                    oClePrin.nAnnDic = NTSCInt(dsDICH.Tables("DICHINT").Rows(0).Item("di_anno"))
                                    oClePrin.PrinIsChanged = True
                                Else
                                    SetFastZoom(NTSCStr(oClePrin.lNumDic), blk)
                                    NTSZOOM.strIn = NTSCStr(oClePrin.lNumDic)
                                    blk.nAnnpar = oClePrin.nAnnDic
                                    blk.lContoCF = NTSCInt(edConto.Text)
                                    blk.strDatreg = edDatreg.Text
                                    blk.oParam = dsDICH
                                    NTSZOOM.ZoomStrIn("ZOOMDICHINT", DittaCorrente, blk)
                                    ' Number and year are compared as strings, and the entry is
                                    ' marked changed only when the zoom returned a different pair.
                                    If NTSZOOM.strIn <> NTSCStr(oClePrin.lNumDic) Or NTSCStr(blk.nAnnpar) <> NTSCStr(oClePrin.nAnnDic) Then
                                        oClePrin.lNumDic = NTSCInt(NTSZOOM.strIn)
                                        oClePrin.nAnnDic = blk.nAnnpar
                                        oClePrin.PrinIsChanged = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                    bContoCambiato = False
                    nUltContoZoom = NTSCInt(edConto.Text)
                End If
            End If
            VisHideGrid()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The entry value is cleared after every pass except a zoom exit, so the next Enter
            ' records a fresh value.
            If lContoEnter <> -999999999 Then
                lContoEnter = 0
            End If
        End Try
    End Sub


    Public Overridable Sub edTotdoc_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdoc.Enter
        Try
            ' No bInApri check here, unlike the account and currency-total Enter handlers.
            lbHelp.Text = dsPrin.Tables("CAUCSET").Rows(oClePrin.nCsrigaCF)("cs_helpriga").ToString
            If oClePrin.bOpen Then
                nNavigdoc = 1
                GctlSetVisEnab(tlbNavigazione, False)
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edTotdoc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdoc.Leave
        Try
            lbHelp.Text = ""
            If oClePrin.bOpen Then tlbNavigazione.Enabled = False : nNavigdoc = 0
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edTotdoc_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdoc.Validated
        Dim rCaus As DataRow
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            If NTSCInt(edCausale.Text) = 0 Then Exit Sub
            lbHelp.Text = ""
            ' A total refused by oClePrin reverts to OldEditValue.
            If Not oClePrin.edTotdoc_Validated(NTSCDec(edTotdoc.Text)) Then
                edTotdoc.Text = NTSCStr(edTotdoc.OldEditValue) : Exit Sub
            ElseIf NTSCDec(edTotdoc.Text) = 0 And NTSCInt(edConto.Text) <> 0 Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129114986396992188, "Il totale documento dovrebbe essere diverso da 0. proseguire?")) = DialogResult.No Then
                    edTotdoc.Focus() : Exit Sub
                End If
            End If
            ' Pending dataset changes are committed before the virtual row is added and
            ' debit/credit totals recomputed.
            dsPrin.AcceptChanges()
            AggiungiRigaVirtualeCliForn()
            TotDarave(False)
            ' Once any row has pn_riga above 0, adding new grid rows is disabled.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 Then DisableNewRow()
            ' Deferred VAT collection runs only when nIvaDiff is 2, an account is set and the
            ' total is positive; the wait cursor covers the call.
            If oClePrin.nIvaDiff = 2 And NTSCInt(edConto.Text) <> 0 And NTSCDec(edTotdoc.Text) > 0 Then
                Cursor = Cursors.WaitCursor
                rCaus = Nothing
                oClePrin.IncassoIvaDiff(NTSCInt(edConto.Text), lbConto.Text, 1, NTSCDec(edTotdoc.Text), oClePrin.strSegnoContoCf, True, rCaus)
                Cursor = Cursors.Default
                ' If focus is on the due-dates button, its click is replayed so it sees the
                ' recalculated collection.
                If cmdScadenze.ContainsFocus Then
                    cmdScadenze_Click(cmdScadenze, New System.EventArgs)
                End If
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edTotdocv_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdocv.Enter
        Try
            If oClePrin.bInApri Then Exit Sub
            lbHelp.Text = dsPrin.Tables("CAUCSET").Rows(oClePrin.nCsrigaCF)("cs_helpriga").ToString
            If oClePrin.bOpen Then
                nNavigdoc = 1
                GctlSetVisEnab(tlbNavigazione, False)
            End If
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edTotdocv_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdocv.Leave
        Try
            ' Skipped while opening, matching edTotdocv_Enter.
            If oClePrin.bInApri Then Exit Sub
            lbHelp.Text = ""
            If oClePrin.bOpen Then tlbNavigazione.Enabled = False : nNavigdoc = 0
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edTotdocv_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotdocv.Validated
        Dim rCaus As DataRow
        Try
            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' A currency total refused by oClePrin reverts to OldEditValue.
            If Not oClePrin.edTotdocv_Validated(NTSCDec(edTotdocv.Text)) Then
                edTotdocv.Text = NTSCStr(edTotdocv.OldEditValue) : Exit Sub
            End If

            ' The recalculation and deferred-VAT collection below run only when the currency total
            ' is not zero.
            If NTSCDec(edTotdocv.Text) <> 0 Then
                dsPrin.AcceptChanges()
                TotDarave(False)
                ' The collection test and amount use the local-currency total edTotdoc, not the
                ' currency total just validated.
                If oClePrin.nIvaDiff = 2 And NTSCInt(edConto.Text) <> 0 And NTSCDec(edTotdoc.Text) > 0 Then
                    Cursor = Cursors.WaitCursor
                    rCaus = Nothing
                    oClePrin.IncassoIvaDiff(NTSCInt(edConto.Text), lbConto.Text, 1, NTSCDec(edTotdoc.Text), oClePrin.strSegnoContoCf, True, rCaus)
                    Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
            Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub edAlfpar_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edAlfpar.Validated
        Dim strTest As String = ""
        Try
            ' Same normalisation as the second protocol series: applied before the guards, empty
            ' becomes a space, lowercase is uppercased, and either rewrite ends the pass.
            strTest = TestSerieMaxLen(edAlfpar.Text, False)
            If strTest <> edAlfpar.Text Then edAlfpar.Text = strTest

            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub

            If edAlfpar.Text = "" Then
                edAlfpar.Text = " " : Exit Sub
            ElseIf edAlfpar.Text <> edAlfpar.Text.ToUpper Then
                edAlfpar.Text = edAlfpar.Text.ToUpper : Exit Sub
            End If
            ' A series refused by oClePrin reverts to OldEditValue.
            If Not (oClePrin.edAlfapar_Validated(edAlfpar.Text)) Then
                edAlfpar.Text = NTSCStr(edAlfpar.OldEditValue)
            End If
            ' The entry is marked changed even when the value was refused and restored.
            oClePrin.PrinIsChanged = True
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edNumpar_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edNumpar.Validated
        Try

            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub

            ' A refused match number reverts to OldEditValue; the entry is still marked changed
            ' afterwards.
            If Not (oClePrin.edNumpar_Validated(NTSCInt(edNumpar.Text))) Then
                edNumpar.Text = NTSCStr(edNumpar.OldEditValue)
            End If
            oClePrin.PrinIsChanged = True
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub edAnnpar_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edAnnpar.Validated
        Try

            If oClePrin Is Nothing Then Exit Sub
            If oClePrin.bNonValidare Then Exit Sub
            If oClePrin.bInApri Then Exit Sub
            ' A refused match year reverts to OldEditValue; PrinIsChanged is set either way, as
            ' for series and number.
            If Not (oClePrin.edAnnpar_Validated(NTSCInt(edAnnpar.Text))) Then
                edAnnpar.Text = NTSCStr(edAnnpar.OldEditValue)
            End If
            oClePrin.PrinIsChanged = True
        Catch ex As Exception
            Dim strerr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub


End Class
