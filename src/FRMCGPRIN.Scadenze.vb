' Handles the cmdScadenze button on the FRMCGPRIN form. It picks an item (conto plus year, alpha
' and number of partita) either from the header fields or from the focused row of grContr, and
' registers it with oClePrin.AggiungiScad. It then sums debit minus credit over the matching
' PRINOT rows. It packs those totals and the header data into one §-delimited positional string in
' a CLE__CLDP, together with the dsPrin data set, and opens the FRMCGHLSC child form through
' oMenu.RunChild. Afterwards it flags the entry as changed.
Imports SytaVan.CLN__STD
Imports System.Math
Imports SytaVan.CLE__CLDP
Imports System.Data.SqlClient
Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' e is Nothing when the code calls this handler directly rather than through a click, and that
    ''' case is passed on to the child form as a different update type.
    ''' </summary>
    Public Overridable Sub cmdScadenze_Click _
    (ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScadenze.Click

        ' PRINOT rows with a positive pn_riga whose conto and partita fields match the chosen
        ' item.
        Dim dRigaContr As DataRow()
        Dim i As Integer
        Dim contrfocused As Control = Nothing
        ' Running sums of dare minus avere (dTotdoc) and dareval minus avereval (dTotdocv). Both
        ' start at zero, so with no matching rows they stay 0.
        Dim dTotdoc As Decimal
        Dim dTotdocv As Decimal

        ' Update-type flag passed in the header path's parameter string: "0" for a real click,
        ' "-1" for a direct call.
        Dim Tipo_Aggiorn As String

        Dim oPar As New CLE__CLDP

        Try
            Tipo_Aggiorn = "0"

            If e Is Nothing Then
                Tipo_Aggiorn = "-1"
            End If

            ' Does nothing when the causale's tb_tipmov is "Z" or "R". Only the first row of
            ' dttTabcauc is checked.
            If CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0)("tb_tipmov")) = "Z" Or _
                CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0)("tb_tipmov")) = "R" Then
                Exit Sub
            End If
            ' Pending changes in dsPrin are accepted and TotDarave runs before any field is read,
            ' so the child form receives the data set in that state.
            dsPrin.AcceptChanges()
            TotDarave(False)
            ' Clicking the button moves focus onto it. In that case the control focused just
            ' before it is used, since that control decides which item is meant.
            contrfocused = NTSFindControlFocused(Me)
            If contrfocused.Name = "cmdScadenze" Then
                contrfocused = NTSLastControlFocussed
            End If
            ' Header path: focus on the conto or either document-total field, and only when
            ' oClePrin.strScadenCF is "S".
            If contrfocused.Name = edConto.Name Or contrfocused.Name = edTotdoc.Name Or _
                contrfocused.Name = edTotdocv.Name Then
                If oClePrin.strScadenCF = "S" Then
' Also reached by GoTo from the grid path for a row whose pn_riga is -10. From then on everything
' is read from the header fields, not from that grid row.
ScadenzaConto:
                    ' A zero or non-numeric conto ends the method here, so nothing is registered
                    ' and focus is not moved.
                    If CLN__STD.NTSCInt(edConto.Text) = 0 Then
                        Exit Sub
                    End If
                    ' The item is registered before its rows are summed and the child form is
                    ' opened.
                    oClePrin.AggiungiScad(CLN__STD.NTSCInt(edConto.Text), _
                                            CLN__STD.NTSCInt(edAnnpar.Text), _
                                            edAlfpar.Text, _
                                            CLN__STD.NTSCInt(edNumpar.Text))
                    ' Single quotes in the alpha partita are doubled so the DataTable filter
                    ' expression stays well-formed. pn_riga > 0 leaves rows with zero or negative
                    ' row numbers out of the sums.
                    dRigaContr = dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND " & _
                                                                "pn_conto = " & CLN__STD.NTSCInt(edConto.Text).ToString & " AND " & _
                                                                "pn_annpar = " & CLN__STD.NTSCInt(edAnnpar.Text).ToString & " AND " & _
                                                                "pn_alfpar = '" & edAlfpar.Text.Replace("'", "''") & "' AND " & _
                                                                "pn_numpar = " & CLN__STD.NTSCInt(edNumpar.Text).ToString)
                    ' Example: rows with dare 100 and avere 30 give dTotdoc = 100 - 30 = 70. The
                    ' currency columns are handled the same way for dTotdocv.
                    For i = 0 To dRigaContr.Length - 1
                        dTotdoc = dTotdoc + (CLN__STD.NTSCDec(dRigaContr(i)("pn_dare")) + _
                                                  (CLN__STD.NTSCDec(dRigaContr(i)("pn_avere")) * -1))
                        dTotdocv = dTotdocv + (CLN__STD.NTSCDec(dRigaContr(i)("pn_dareval")) + _
                                                  (CLN__STD.NTSCDec(dRigaContr(i)("pn_avereval")) * -1))
                    Next
                    ' The child form receives the whole dsPrin data set together with the
                    ' positional string.
                    oPar.ctlPar1 = dsPrin
                    ' With sign "D" the sums are sent as computed, with marker "D" and negated
                    ' edTotiva and dFormImpostaVal. The other branch flips the sums and sends "A"
                    ' with those two values as they are. The total slot uses edTotdoc plus dTotdoc
                    ' only when that sum is above zero, otherwise edTotdoc alone. Example: 100 +
                    ' (-30) = 70 sends 70, but 20 + (-50) = -30 sends 20. The currency total
                    ' follows the same domestic-sum test.
                    If oClePrin.strSegnoContoCf = "D" Then
                        oPar.strParam = CLN__STD.NTSCInt(edConto.Text) & "§" & _
                            CLN__STD.NTSCInt(edNumpar.Text) & "§" & _
                            edAlfpar.Text & "§" & _
                            CLN__STD.NTSCInt(edAnnpar.Text) & "§" & _
                            CLN__STD.NTSCInt(edCausale.Text) & "§" & _
                            CLN__STD.NTSCInt(edValuta.Text) & "§" & _
                            CLN__STD.NTSCDec(edCambio.Text) & "§" & _
                            edAlfdoc.Text & "§" & _
                            CLN__STD.NTSCInt(edNumdoc.Text) & "§" & _
                            CLN__STD.NTSCStr(IIf(edDatdoc.Text = "", edDatreg.Text, edDatdoc.Text)) & "§" & _
                            CLN__STD.NTSCInt(edNumreg.Text) & "§" & _
                            edDatreg.Text & "§" & _
                            oClePrin.strPnint & "§" & _
                            CLN__STD.NTSCInt(edNumpro1.Text) & "§" & _
                            edAlfpro1.Text & "§" & _
                            oClePrin.strIdPVR & "§" & _
                            CLN__STD.NTSCDec(IIf((CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc) > 0, (CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc), CLN__STD.NTSCDec(edTotdoc.Text))) & "§" & _
                            CLN__STD.NTSCDec(IIf((CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc) > 0, (CLN__STD.NTSCDec(edTotdocv.Text) + dTotdocv), CLN__STD.NTSCDec(edTotdocv.Text))) & "§" & _
                            "D§" & (CLN__STD.NTSCDec(edTotiva.Text) * -1) & "§" & _
                            (dFormImpostaVal * -1) & "§"
                    Else
                        ' Negating first means the >0 test below and the two trailing total fields
                        ' both see credit-positive sums.
                        dTotdoc = dTotdoc * -1
                        dTotdocv = dTotdocv * -1
                        oPar.strParam = CLN__STD.NTSCInt(edConto.Text) & "§" & _
                            CLN__STD.NTSCInt(edNumpar.Text) & "§" & _
                            edAlfpar.Text & "§" & _
                            CLN__STD.NTSCInt(edAnnpar.Text) & "§" & _
                            CLN__STD.NTSCInt(edCausale.Text) & "§" & _
                            CLN__STD.NTSCInt(edValuta.Text) & "§" & _
                            CLN__STD.NTSCDec(edCambio.Text) & "§" & _
                            edAlfdoc.Text & "§" & _
                            CLN__STD.NTSCInt(edNumdoc.Text) & "§" & _
                            CLN__STD.NTSCStr(IIf(edDatdoc.Text = "", edDatreg.Text, edDatdoc.Text)) & "§" & _
                            CLN__STD.NTSCInt(edNumreg.Text) & "§" & _
                            edDatreg.Text & "§" & _
                            oClePrin.strPnint & "§" & _
                            CLN__STD.NTSCInt(edNumpro1.Text) & "§" & _
                            edAlfpro1.Text & "§" & _
                            oClePrin.strIdPVR & "§" & _
                            CLN__STD.NTSCDec(IIf((CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc) > 0, (CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc), CLN__STD.NTSCDec(edTotdoc.Text))) & "§" & _
                            CLN__STD.NTSCDec(IIf((CLN__STD.NTSCDec(edTotdoc.Text) + dTotdoc) > 0, (CLN__STD.NTSCDec(edTotdocv.Text) + dTotdocv), CLN__STD.NTSCDec(edTotdocv.Text))) & "§" & _
                            "A§" & CLN__STD.NTSCDec(edTotiva.Text) & "§" & _
                            dFormImpostaVal & "§"
                    End If
                    ' Appends the remaining positional fields. The § characters in lbConto become
                    ' spaces so they cannot shift the fields that follow. bRitenute is sent as
                    ' "-1" or "0".
                    oPar.strParam = oPar.strParam & "0§" & CLN__STD.NTSCInt(edCodpaga.Text).ToString & "§" & CLN__STD.NTSCInt(edCodbanc.Text).ToString & "§" & lbConto.Text.Replace("§", " ") & "§" & Tipo_Aggiorn & "§" & IIf(oClePrin.bRitenute, "-1", "0").ToString & "§0§" & dTotdoc & "§" & dTotdocv & "§" & CLN__STD.NTSCInt(edCausale.Text)
                    ' The child form reads the parameter string by position. Adding, removing or
                    ' reordering a field here must match both grid-path strings and what FRMCGHLSC
                    ' expects.
                    oMenu.RunChild("SytaVan", "FRMCGHLSC", "", _
                                       DittaCorrente, "", "BNCGHLSC", oPar, "", True, True)

                    ' The entry is marked as changed whenever the child form was opened, whether
                    ' or not anything was edited there.
                    oClePrin.PrinIsChanged = True
                End If
            ElseIf contrfocused.Name = grContr.Name Then
                ' Grid path: rows with no conto, or with pn_scadenz other than "S", are ignored.
                If CLN__STD.NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, pn_conto)) <> 0 Then
                    If grvContr.NTSGetCurrentDataRow("pn_scadenz").ToString = "S" Then
                        ' A row with pn_riga -10 is handled by the header path above, using the
                        ' header conto and partita fields.
                        If CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow("pn_riga")) = -10 Then
                            GoTo ScadenzaConto
                        End If
                        ' In this path the item's fields come from the focused grid row. Only the
                        ' causale, currency, exchange rate and document fields come from the
                        ' header.
                        With grvContr.NTSGetCurrentDataRow()
                            oClePrin.AggiungiScad(CLN__STD.NTSCInt(.Item("pn_conto")), _
                                                    CLN__STD.NTSCInt(.Item("pn_annpar")), _
                                                    .Item("pn_alfpar").ToString, _
                                                    CLN__STD.NTSCInt(.Item("pn_numpar")))
                            oPar.ctlPar1 = dsPrin
                            ' Same filter and summing as the header path, but keyed on the grid
                            ' row's values.
                            dRigaContr = dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND " & _
                                                                        "pn_conto = " & CLN__STD.NTSCInt(.Item("pn_conto")).ToString & " AND " & _
                                                                        "pn_annpar = " & CLN__STD.NTSCInt(.Item("pn_annpar")).ToString & " AND " & _
                                                                        "pn_alfpar = '" & .Item("pn_alfpar").ToString.Replace("'", "''") & "' AND " & _
                                                                        "pn_numpar = " & CLN__STD.NTSCInt(.Item("pn_numpar")).ToString)
                            For i = 0 To dRigaContr.Length - 1
                                dTotdoc = dTotdoc + (CLN__STD.NTSCDec(dRigaContr(i)("pn_dare")) + _
                                                          (CLN__STD.NTSCDec(dRigaContr(i)("pn_avere")) * -1))
                                dTotdocv = dTotdocv + (CLN__STD.NTSCDec(dRigaContr(i)("pn_dareval")) + _
                                                          (CLN__STD.NTSCDec(dRigaContr(i)("pn_avereval")) * -1))
                            Next
                            ' Here the sign comes from the sum itself. A negative sum is sent
                            ' flipped with marker "A", so -70 becomes 70 "A", while 70 is sent as
                            ' 70 "D". Unlike the header path, no totiva or tax field follows the
                            ' marker.
                            If dTotdoc < 0 Then
                                oPar.strParam = CLN__STD.NTSCInt(.Item("pn_conto")) & "§" & _
                                    CLN__STD.NTSCInt(.Item("pn_numpar")) & "§" & _
                                    .Item("pn_alfpar").ToString & "§" & _
                                    CLN__STD.NTSCInt(.Item("pn_annpar")) & "§" & _
                                    CLN__STD.NTSCInt(edCausale.Text) & "§" & _
                                    CLN__STD.NTSCInt(edValuta.Text) & "§" & _
                                    CLN__STD.NTSCDec(edCambio.Text) & "§" & _
                                    edAlfdoc.Text & "§" & _
                                    CLN__STD.NTSCInt(edNumdoc.Text) & "§" & _
                                    CLN__STD.NTSCStr(IIf(edDatdoc.Text = "", edDatreg.Text, edDatdoc.Text)) & "§" & _
                                    CLN__STD.NTSCInt(edNumreg.Text) & "§" & _
                                    edDatreg.Text & "§" & _
                                    oClePrin.strPnint & "§" & _
                                    CLN__STD.NTSCInt(edNumpro1.Text) & "§" & _
                                    edAlfpro1.Text & "§" & _
                                    oClePrin.strIdPVR & "§" & _
                                    (dTotdoc * -1) & "§" & (dTotdocv * -1) & "§A§"
                            Else
                                oPar.strParam = CLN__STD.NTSCInt(.Item("pn_conto")) & "§" & _
                                    CLN__STD.NTSCInt(.Item("pn_numpar")) & "§" & _
                                    .Item("pn_alfpar").ToString & "§" & _
                                    CLN__STD.NTSCInt(.Item("pn_annpar")) & "§" & _
                                    CLN__STD.NTSCInt(edCausale.Text) & "§" & _
                                    CLN__STD.NTSCInt(edValuta.Text) & "§" & _
                                    CLN__STD.NTSCDec(edCambio.Text) & "§" & _
                                    edAlfdoc.Text & "§" & _
                                    CLN__STD.NTSCInt(edNumdoc.Text) & "§" & _
                                    CLN__STD.NTSCStr(IIf(edDatdoc.Text = "", edDatreg.Text, edDatdoc.Text)) & "§" & _
                                    CLN__STD.NTSCInt(edNumreg.Text) & "§" & _
                                    edDatreg.Text & "§" & _
                                    oClePrin.strPnint & "§" & _
                                    CLN__STD.NTSCInt(edNumpro1.Text) & "§" & _
                                    edAlfpro1.Text & "§" & _
                                    oClePrin.strIdPVR & "§" & _
                                    dTotdoc & "§" & dTotdocv & "§D§"
                            End If
                            ' Fills the same twelve slots after the marker as the header path, by
                            ' position. It puts zeros where the header sends edTotiva,
                            ' dFormImpostaVal, payment and bank codes, update type and partita
                            ' sums. xx_conto fills the description slot, and edCausale is appended
                            ' as typed text.
                            oPar.strParam = oPar.strParam & "0§" & "0§0§0§0§" & _
                                CLN__STD.NTSCStr(.Item("xx_conto")).Replace("§", " ") & "§0§" & IIf(oClePrin.bRitenute, "-1", "0").ToString & "§" & "0" & "§0§0§" & edCausale.Text
                        End With
                        oMenu.RunChild("SytaVan", "FRMCGHLSC", "", _
                                           DittaCorrente, "", "BNCGHLSC", oPar, "", True, True)

                        oClePrin.PrinIsChanged = True
                        ' Focus returns to the grid after the child form, before the final focus
                        ' call below.
                        grContr.Focus()
                    End If
                End If
            End If
            ' Every path that does not exit early or throw ends with focus on edTotdoc.
            edTotdoc.Focus()

        Catch ex As Exception
            ' Any exception is handed to CLN__STD.GestError with this form and the application's
            ' error info and log file.
            Dim strErr As String
            strErr = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class
