' Handles three footer buttons of the entry form, each working from the focused row of the
' grvContr counterpart grid or from the last focused control. The first routes the current row to
' one or more oClePrin routines, chosen from row fields and oClePrin flags. The second runs the
' zoom on the partita fields. The third packs the row into a CLE__CLDP object and opens a child
' form through oMenu.RunChild. All three exit at once when oClePrin is Nothing, and send any
' exception to GestError.
Imports System.Drawing.Printing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__BASN
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__MENU

Imports SytaVan.CLE__STD.PARAMETRI

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' PrinIsChanged is set before the row checks, so it stays True even when the method exits
    ''' early below.
    ''' </summary>
    Public Overridable Sub cmdProfRitCesp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProfRitCesp.Click
        Dim dr As DataRow = Nothing
        Try

            If oClePrin Is Nothing Then Exit Sub

            oClePrin.PrinIsChanged = True

            ' Select with this filter returns an empty array when no PRINOT row has pn_riga above
            ' 0, so nothing runs without a numbered row.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then Exit Sub

            ' When focus is not on an amount column, it moves to the first nonzero amount.
            ' pn_avere is tested after pn_dare, so it wins when both are nonzero. If every amount
            ' is zero the column stays put, and the check below shows the message.
            If grvContr.FocusedColumn.Name <> "pn_dare" And _
                grvContr.FocusedColumn.Name <> "pn_avere" And _
                grvContr.FocusedColumn.Name <> "xx_importoda" Then
                If pn_dare.Visible Then
                    If NTSCDec(grvContr.NTSGetCurrentDataRow().Item("pn_dare")) <> 0 Then grvContr.FocusedColumn = pn_dare
                    If NTSCDec(grvContr.NTSGetCurrentDataRow().Item("pn_avere")) <> 0 Then grvContr.FocusedColumn = pn_avere
                Else
                    If NTSCDec(grvContr.NTSGetCurrentDataRow().Item("xx_importoda")) <> 0 Then grvContr.FocusedColumn = xx_importoda
                End If
            End If

            dr = grvContr.NTSGetCurrentDataRow

            ' Any of four cases enters. For example, pn_movcron 3 with bProfessionista enters, but
            ' pn_movcron 7 does not. nIvaDiff = 2 enters whatever the row holds.
            If (NTSCInt(dr("pn_movcron")) > 0 And NTSCInt(dr("pn_movcron")) < 7 And oClePrin.bProfessionista) _
                Or ((NTSCInt(dr("pn_tipmovr")) = 1 Or NTSCInt(dr("pn_tipmovr")) = 2 Or NTSCInt(dr("pn_tipmovr")) = 5) And oClePrin.bRitenute) _
                Or oClePrin.nIvaDiff = 2 _
                Or (oClePrin.bCespiti And NTSCStr(dr("pn_tipmovc")) = "1") Then

                ' The currency columns pn_dareval, pn_avereval and xx_impvalda are accepted here,
                ' though the automatic move above only picks the plain amount columns.
                If grvContr.FocusedColumn.Name <> "pn_dare" And _
                    grvContr.FocusedColumn.Name <> "pn_avere" And _
                    grvContr.FocusedColumn.Name <> "pn_dareval" And _
                    grvContr.FocusedColumn.Name <> "pn_avereval" And _
                    grvContr.FocusedColumn.Name <> "xx_importoda" And _
                    grvContr.FocusedColumn.Name <> "xx_impvalda" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 128097838634142676, "Posizionarsi sulla griglia Contropartite in una colonna contenente un importo diverso da 0!"))

                    Exit Sub
                End If

                ' The focused column's name is used as the DataRow column name, so a grid column
                ' must share its field's name for this lookup.
                If NTSCDec(dr(grvContr.FocusedColumn.Name)) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 128097839296025040, "Posizionarsi sulla griglia Contropartite in una colonna contenente un importo diverso da 0!"))

                    Exit Sub
                End If


                ' The blocks below are not exclusive. A row that meets several conditions runs
                ' each routine in turn. Each block is skipped when pn_conto is 0.
                If (NTSCInt(dr("pn_movcron")) > 0 And NTSCInt(dr("pn_movcron")) < 7 And oClePrin.bProfessionista) Then
                    If NTSCInt(dr("pn_conto")) <> 0 Then
                        oClePrin.ProfessIncpag(NTSCInt(dr("pn_conto")), NTSCStr(dr("xx_conto")), _
                                                NTSCStr(dr("pn_movcron")), NTSCInt(dr("pn_riga")), _
                                                NTSCDec(dr("xx_importoda")), NTSCStr(dr("pn_darave")), False, dr)
                    End If
                End If

                If NTSCInt(dr("pn_tipmovr")) = 1 And oClePrin.bRitenute Then
                    If NTSCInt(dr("pn_conto")) <> 0 Then
                        ' The amount passed is xx_importoda, not the value of the focused column.
                        oClePrin.RitenuteFatture(NTSCInt(dr("pn_tipmovr")), NTSCInt(dr("pn_conto")), NTSCStr(dr("xx_conto")), _
                                                  NTSCDec(dr("xx_importoda")), NTSCStr(dr("pn_darave")), dr)
                    End If
                End If

                If (NTSCInt(dr("pn_tipmovr")) = 2 Or NTSCInt(dr("pn_tipmovr")) = 5) And oClePrin.bRitenute Then
                    If NTSCInt(dr("pn_conto")) <> 0 Then
                        oClePrin.RitenutePag(NTSCInt(dr("pn_conto")), NTSCStr(dr("xx_conto")), NTSCInt(dr("pn_tipmovr")), _
                                              NTSCInt(dr("pn_riga")), NTSCDec(dr("xx_importoda")), NTSCStr(dr("pn_darave")), _
                                              False, dr, False, False)
                    End If
                End If

                If oClePrin.nIvaDiff = 2 Then
                    If NTSCInt(dr("pn_conto")) <> 0 Then
                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        oClePrin.IncassoIvaDiff(NTSCInt(dr("pn_conto")), NTSCStr(dr("xx_conto")), _
                                                 NTSCInt(dr("pn_riga")), NTSCDec(dr("xx_importoda")), NTSCStr(dr("pn_darave")), False, dr)
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                    End If
                End If

                If oClePrin.bCespiti And NTSCStr(dr("pn_tipmovc")) = "1" Then
                    If NTSCInt(dr("pn_conto")) <> 0 Then
                        ' The amount is pn_dare when nonzero, otherwise pn_avere. For example,
                        ' dare 0 and avere 150 passes 150.
                        oClePrin.MovimentaCespiti(NTSCInt(dr("pn_riga")), NTSCDec(IIf(NTSCDec(dr("pn_dare")) <> 0, NTSCDec(dr("pn_dare")), NTSCDec(dr("pn_avere")))), NTSCStr(dr("xx_conto")), _
                                                   NTSCInt(dr("pn_conto")), dr)
                    End If
                End If
            End If
            ' Focus returns to the grid only on paths that did not exit early.
            grContr.Focus()

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the zoom for the field that last had focus. For header fields it focuses edAnnpar
    ''' before the zoom. For the grid it first switches to the pn_numpar column. Afterwards it puts
    ''' focus, and the grid column, back as they were.
    ''' </summary>
    Public Overridable Sub cmdPartitario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPartitario.Click
        Dim ctlFocus As Control = Nothing
        Dim scCol As NTSGridColumn = Nothing

        Try
            If oClePrin Is Nothing Then Exit Sub

            ctlFocus = NTSLastControlFocussed

            If ctlFocus.Equals(edConto) Or _
                 ctlFocus.Equals(edTotdoc) Or _
                 ctlFocus.Equals(edTotdocv) Or _
                 ctlFocus.Equals(edAnnpar) Or _
                 ctlFocus.Equals(edNumpar) Then

                edAnnpar.Focus()
                tlbZoom_ItemClick(tlbZoom, Nothing)
                ctlFocus.Focus()
            End If

            If ctlFocus.Equals(grContr) Then

                ' The current column is saved so it can be restored after the zoom has run against
                ' pn_numpar.
                scCol = grvContr.FocusedColumn
                grvContr.FocusedColumn = pn_numpar
                grContr.Focus()
                tlbZoom_ItemClick(tlbZoom, Nothing)
                ctlFocus.Focus()
                grvContr.FocusedColumn = scCol
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a child form for the current counterpart row. It exits unless the grid last had focus,
    ''' the row handle is a data row (0 or more), pn_conto is nonzero and xx_flci is not blank.
    ''' </summary>
    Public Overridable Sub cmdCa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCa.Click
        Dim ctlFocus As Control = Nothing
        Dim oCDP As New CLE__CLDP

        Dim drCurr As DataRow = Nothing

        Try
            If oClePrin Is Nothing Then Exit Sub

            ctlFocus = NTSLastControlFocussed

            If Not ctlFocus.Equals(grContr) Then Exit Sub

            If grvContr.FocusedRowHandle < 0 Then Exit Sub

            drCurr = grvContr.NTSGetCurrentDataRow

            If NTSCInt(drCurr("pn_conto")) = 0 Then Exit Sub

            If NTSCStr(drCurr("xx_flci")).Trim = "" Then Exit Sub

            ' Row and header values are copied into the generic slots of oCDP, which is then
            ' handed whole to RunChild.
            oCDP.ctlPar1 = dsPrin
            oCDP.strPar1 = NTSCInt(drCurr("pn_conto")).ToString
            oCDP.strPar2 = NTSCInt(drCurr("pn_controp")).ToString
            oCDP.dPar1 = NTSCInt(drCurr("pn_escomp"))
            oCDP.dPar4 = NTSCInt(drCurr("pn_codvalu"))
            oCDP.dPar5 = NTSCDec(drCurr("pn_cambio"))
            oCDP.strPar4 = drCurr("pn_datini").ToString
            oCDP.strPar5 = drCurr("pn_datfin").ToString
            oCDP.ctlPar2 = NTSCInt(drCurr("pn_riga")).ToString
            oCDP.ctlPar3 = NTSCDate(edDatreg.Text)
            oCDP.ctlPar4 = NTSCInt(edNumreg.Text)
            ' strOpen joins the two oClePrin values with a semicolon.
            oCDP.strOpen = oClePrin.lIIttproesebappo.ToString & ";" & _
                oClePrin.lIItttasks.ToString

            ' The dare side is used when pn_dare is nonzero, otherwise avere. The currency amount
            ' is filled only when pn_codvalu is nonzero. For example, dare 0, avere 200 and
            ' codvalu 0 give dPar2 200, dPar3 0 and strPar3 "A".
            If NTSCDec(drCurr("pn_dare")) <> 0 Then
                oCDP.dPar2 = NTSCDec(drCurr("pn_dare"))

                If NTSCInt(drCurr("pn_codvalu")) <> 0 Then
                    oCDP.dPar3 = NTSCDec(drCurr("pn_dareval"))
                Else
                    oCDP.dPar3 = 0
                End If
                oCDP.strPar3 = "D"
            Else
                oCDP.dPar2 = NTSCDec(drCurr("pn_avere"))
                If NTSCInt(drCurr("pn_codvalu")) <> 0 Then
                    oCDP.dPar3 = NTSCDec(drCurr("pn_avereval"))
                Else
                    oCDP.dPar3 = 0
                End If
                oCDP.strPar3 = "A"
            End If
            If oClePrin.bCa2 Then   'Modalita di collegamento FRMCXPRIA BNCXPRIA
                If NTSCStr(drCurr("xx_accperi")).Trim = "S" Then
                    ' For rows with xx_accperi "S", equal start and end dates are rejected before
                    ' any form opens, and PrinIsChanged is left untouched.
                    If NTSCDate(drCurr("pn_datini")) = NTSCDate(drCurr("pn_datfin")) Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 129297828790898438, "Attenzione: le date di inizio e fine competenza devono essere diverse"))
                        Exit Sub
                    End If
                End If

                ' A semicolon-joined key: "PRIN", the registration number, document date, document
                ' number and alfa. For example, numreg 12, numdoc 45 and alfa "A" give
                ' "PRIN;12;<datdoc>;45;A".
                oCDP.strParam = "PRIN;" & NTSCInt(edNumreg.Text) & ";" & edDatdoc.Text & ";" & NTSCInt(edNumdoc.Text) & ";" & edAlfdoc.Text

                oCDP.Ditta = DittaCorrente

                'Imposto il codc/acc/ric
                If oCDP.strPar3 = "D" Then
                    ' A zero code on the row falls back to the first row of dttTabcauc, so that
                    ' table must hold at least one row.
                    oCDP.ctlPar5 = NTSCInt(drCurr("xx_codcacad"))
                    If NTSCInt(oCDP.ctlPar5) = 0 Then
                        oCDP.ctlPar5 = NTSCInt(oClePrin.dttTabcauc.Rows(0).Item("tb_codcacad"))
                    End If
                Else
                    oCDP.ctlPar5 = NTSCInt(drCurr("xx_codcacaa"))
                    If NTSCInt(oCDP.ctlPar5) = 0 Then
                        oCDP.ctlPar5 = NTSCInt(oClePrin.dttTabcauc.Rows(0).Item("tb_codcacaa"))
                    End If
                End If

                ' The strPar3 side flag set above picks which code column is read, for the dare or
                ' the avere side.
                oMenu.RunChild("SytaVan", "FRMCXPRIA", "", DittaCorrente, "", "BNCXPRIA", oCDP, "", True, True)
            Else    'Modalita di collegamento BNCIGSPA
                ' Runs only when bit value 128 is set in the result of ModuliDittaDitt. For
                ' example, 130 passes (130 And 128 = 128) and 127 does not.
                If (oMenu.ModuliDittaDitt(DittaCorrente) And 128) <> 0 Then
                    oMenu.RunChild("SytaVan", "FRMCIGSPA", "", DittaCorrente, "", "BNCIGSPA", oCDP, "", True, True)
                End If
            End If

            ' Set on both link paths after the child returns, even when the module check above
            ' skipped the form.
            oClePrin.PrinIsChanged = True

            grContr.Focus()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
