' Loads an accounting registration into the form and handles several toolbar commands over two
' grids: grvContr, bound to the PRINOT table, and grIva, bound to MOVIVA, both in dsPrin. Apri has
' oClePrin.Apri fill dsPrin for a new or existing registration, binds the grids, loads the header
' and sets the form state through SetStato. It then reconciles the automatic indeductible-VAT giro
' flag and restores toolbar Enabled states that it saved. The other handlers act on that loaded
' data: closing a row to balance, opening OLE objects for a partita, importing a PVR, showing help
' and exiting. oClePrin.bInApri is True only while Apri runs and is reset on each exit path.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__APP
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Card
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Controls

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL
    ' TOOLBAR'
    Public WithEvents tlbNuovo As NTSBarButtonItem
    ''' <summary>
    ''' Apri saves the Enabled state of tlbZoom and tlbStrumenti before loading and restores it
    ''' afterwards.
    ''' </summary>
    Public WithEvents tlbZoom As NTSBarButtonItem
    Public WithEvents tlbStrumenti As NTSBarSubItem
    ' GRID'
    Public WithEvents MI_CONTO As NTSGridColumn
    ''' <summary>
    ''' Apri makes MI_DARAVE and MI_CONTO visible for VAT registrations when oClePrin.bAutoDoubleIva
    ''' is off.
    ''' </summary>
    Public WithEvents MI_DARAVE As NTSGridColumn
    ' HEADER'
    ' DETTAGLIO'

    Public Overridable Sub tlbChiudiSaldo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbChiudiSaldo.ItemClick
        Dim cifraIvaReval As Decimal = 0
        Dim cifraIva As Decimal = 0
        Dim row As DataRow = Nothing
        Dim i As Integer = 0
        Try
            ' Works only on the counterpart grid, and NTSSalvaCella commits the cell being edited
            ' so the current row read below holds the typed values.
            If Not grContr.ContainsFocus Then Exit Sub
            grvContr.NTSSalvaCella()
            dsPrin.AcceptChanges()
            row = grvContr.NTSGetCurrentDataRow
            ' Fills only a row that has no amount yet, i.e. xx_importoda plus xx_impvalda is zero,
            ' so a row already carrying an amount is never overwritten.
            If NTSCDec(row("xx_importoda")) + NTSCDec(row("xx_impvalda")) = 0 Then
                dsPrin.AcceptChanges()
                TotDarave(True)
                ' TotDarave(True) has just refreshed edDiff and the form's currency totals.
                ' Example: edDiff -150 puts 150 in pn_dare with sign D, while edDiff 150 puts 150
                ' in pn_avere with sign A.
                cifraIva = NTSCDec(edDiff.Text)
                cifraIvaReval = dFormTotdareval - dFormTotavereval
                If cifraIva < 0 Then
                    ' xx_cksegno "2" forbids the Dare side and "1" forbids the Avere side. In
                    ' those cases only a message is shown and the row stays empty.
                    If row("xx_cksegno").ToString <> "2" Then
                        row("pn_darave") = "D"
                        row("PN_DAREVAL") = cifraIvaReval * (-1)
                        row("pn_dare") = cifraIva * (-1)
                    Else
                        oApp.MsgBoxInfo(oApp.Tr(Me, 127996095762314409, "Impossibile chiudere a saldo la registrazione in quanto l'importo sarebbe da inserire in DARE ma il conto è stato impostato per operare solo in AVERE"))
                    End If
                Else
                    If row("xx_cksegno").ToString <> "1" Then
                        row("pn_darave") = "A"
                        row("pn_avereval") = cifraIvaReval
                        row("PN_AVERE") = cifraIva
                    Else
                        oApp.MsgBoxInfo(oApp.Tr(Me, 127996096127433267, "Impossibile chiudere a saldo la registrazione in quanto l'importo sarebbe da inserire in AVERE ma il conto è stato impostato per operare solo in DARE"))
                    End If
                End If

                ' Compares pn_codvalu of every real row (pn_riga > 0) with the first one. Example:
                ' codes 0, 0, 3 give a mismatch on the third row, so the currency amounts just
                ' written are zeroed and only the base-currency amount stays.
                For i = 0 To dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length - 1
                    If NTSCInt(dsPrin.Tables("PRINOT").Select("pn_riga > 0")(0)("pn_codvalu")) <> _
                        NTSCInt(dsPrin.Tables("PRINOT").Select("pn_riga > 0")(i)("pn_codvalu")) Then
                        row("PN_DAREVAL") = 0
                        row("pn_avereval") = 0
                        Exit For
                    End If
                Next
                dsPrin.AcceptChanges()
            End If
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbOle_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOle.ItemClick
        Dim strAzione As String = ""
        Dim nConto As Integer = 0
        Dim nAnnpar As Integer = 0
        Dim sAlfpar As String = ""
        Dim nNumpar As Integer = 0
        Dim rowCr As DataRow = Nothing

        Try

            ' OLE objects need a partita key, taken from the focused counterpart row or from the
            ' header account fields of a VAT document.
            If Not grContr.Focused And Not edConto.Focused Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076244469527644, "Posizionarsi su una riga della griglia controparatite o sul campo " &
                 "'Conto' di un documento IVA"))
                grvContr.Focus()
                Exit Sub
            End If

            If grContr.Focused Then

                ' A negative handle means no data row is focused, e.g. the new-row line. For each
                ' missing key part the focus goes to the matching column.
                If grvContr.FocusedRowHandle < 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128076244488688110, "Indicare il Conto, il Numero e l'Anno Partita prima di gestire gli oggetti OLE"))
                    grvContr.Focus()
                    grvContr.FocusedColumn = pn_conto
                    Exit Sub
                End If

                rowCr = grvContr.NTSGetCurrentDataRow()

                If NTSCInt(rowCr("pn_conto")) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128076244508633841, "Indicare il Codice Conto prima di gestire gli oggetti OLE"))
                    grvContr.Focus()
                    grvContr.FocusedColumn = pn_conto
                    Exit Sub
                End If

                If NTSCInt(rowCr("pn_annpar")) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128076244530307155, "Indicare l'anno partita prima di gestire gli oggetti OLE"))
                    grvContr.Focus()
                    grvContr.FocusedColumn = pn_annpar
                    Exit Sub
                End If

                If NTSCInt(rowCr("pn_numpar")) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128076244552922787, "Indicare il numero partita prima di gestire gli oggetti OLE"))
                    grvContr.Focus()
                    grvContr.FocusedColumn = pn_numpar
                    Exit Sub
                End If

                nConto = NTSCInt(rowCr("pn_conto"))
                nAnnpar = NTSCInt(rowCr("pn_annpar"))
                nNumpar = NTSCInt(rowCr("pn_numpar"))
                ' An empty partita letter becomes a single space, so that slot of the action
                ' string below is never empty.
                sAlfpar = IIf(rowCr("pn_alfpar").ToString() = "", " ", rowCr("pn_alfpar").ToString).ToString()
            Else
                ' Header branch with the same three non-zero checks, using the edit fields instead
                ' of grid columns.
                If NTSCInt(edConto.Text) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130004918110236930, "Indicare il Codice Conto prima di gestire gli oggetti OLE"))
                    edConto.Focus()
                    Exit Sub
                End If

                If NTSCInt(edAnnpar.Text) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130004918095590932, "Indicare l'anno partita prima di gestire gli oggetti OLE"))
                    edAnnpar.Focus()
                    Exit Sub
                End If

                If NTSCInt(edNumpar.Text) = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130004918077408567, "Indicare il numero partita prima di gestire gli oggetti OLE"))
                    edNumpar.Focus()
                    Exit Sub
                End If

                nConto = NTSCInt(edConto.Text)
                nAnnpar = NTSCInt(edAnnpar.Text)
                nNumpar = NTSCInt(edNumpar.Text)
                sAlfpar = IIf(edAlfpar.Text = "", " ", edAlfpar.Text).ToString()
            End If

            ' Builds a §-separated action string. Example: conto 1001, annpar 24, no letter and
            ' numpar 17 give "APRI§P§0§1001§24§ §17".
            strAzione = "APRI§" &
                             "P§" &
                             "0" & "§" &
                             nConto & "§" &
                             nAnnpar & "§" &
                             sAlfpar & "§" &
                             nNumpar

            ' Opens the BS__AOLE child for the current company, passing the action string built
            ' above.
            oMenu.RunChild("BS__AOLE", "CLS__AOLE", "", DittaCorrente, "", "", Nothing, strAzione, True, True)

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub tlbPVR_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPVR.ItemClick
        Dim strIdPVR As String = ""
        Try
            ' Requires a registration that is being created or has been opened.
            If oClePrin Is Nothing Then Exit Sub
            If Not oClePrin.bNew And Not oClePrin.bOpen Then Exit Sub
            ' The message states the function needs the currency-registration menu item, which is
            ' tlbValuta being pressed.
            If Not tlbValuta.Down Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076457574152264, "Funzione utilizzabile solo se spuntata la voce di menu " &
                    "'registrazione in valuta'"))
                Exit Sub
            End If
            ' Allowed only after a causale is set and while the account and the document total are
            ' still zero, because the import is meant to supply them.
            If NTSCInt(edCausale.Text) = 0 Or NTSCInt(edConto.Text) <> 0 Or NTSCDec(edTotdoc.Text) <> 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076390242983995, "Funzione utilizzabile solo dopo aver impostato la causale contabile " &
                                       "e se ancora non si è impostato: " & vbCrLf &
                    "Codice Cliente/fornitore, Totale documento"))
                Exit Sub
            End If
            ' Restricted to VAT registrations, which the message calls invoices.
            If Not oClePrin.bRegistrazIva Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128076390592320626, "Funzione utilizzabile solo su FATTURE"))
                Exit Sub
            End If

            ' The prompt defaults to the PVR id already held by oClePrin, and whatever is entered
            ' goes straight to ImportPVR.
            strIdPVR = oApp.InputBoxNew("Inserire L'identificativo PVR completo.", oClePrin.strIdPVR)

            oClePrin.ImportPVR(strIdPVR)

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick

        ' Sends an F1 keystroke so the form's normal help handling runs for the focused control.
        SendKeys.Send("{F1}")
    End Sub
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try

            ' When Ripristina returns False, the form stays open.
            If Ripristina() = False Then Exit Sub

            Me.Close()
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    '---------------------------------------------------------------'
    ' Apri per generale
    Public Overridable Sub Apri(ByVal bNuovo As Boolean)
        Dim nNumreg As Integer = 0
        Dim bFound As Boolean = False
        Dim rows() As DataRow = Nothing
        Dim nCountRows As Integer = 0
        Dim dtPlaf As New DataTable
        Dim strStato As String
        Dim dti2 As Integer = 0
        Try
            ' Runs before any header field is read, so the values used below include the last
            ' edit.
            ValidaLastControl()

            ' Picks the registration-year value from the combo: C reads tb_escomp of the company
            ' row, P reads tb_escompp, and A reads edEsaltro. Any other value leaves it at 0.
            strStato = cbEscomp.SelectedValue.ToString
            If strStato = "C" Then
                nNumreg = NTSCInt(dttDitta.Rows(0)("tb_escomp"))
            ElseIf strStato = "P" Then
                nNumreg = NTSCInt(dttDitta.Rows(0)("tb_escompp"))
            ElseIf strStato = "A" Then
                nNumreg = NTSCInt(edEsaltro.Text)
            End If
            ' bInApri stays True for the whole load and is set back to False on every early exit,
            ' at the end and in the Catch.
            oClePrin.bInApri = True
            Me.Cursor = Cursors.WaitCursor

            If bNuovo = True Then
                ' A new registration can be started only while tlbNuovo is enabled.
                If Not tlbNuovo.Enabled Then oClePrin.bInApri = False : Exit Sub
                If Not oClePrin.Apri(edDatreg.Text, nCountRows, True, _
                                     oMenu.ModuliDittaDitt(DittaCorrente), oMenu.ModuliExtDittaDitt(DittaCorrente), _
                                     cbEscomp.SelectedValue, dsPrin, bFound, nNumreg, _
                                     oMenu.ModuliSupDittaDitt(DittaCorrente)) Then oClePrin.bInApri = False : Me.Cursor = Cursors.Default : Exit Sub

                ' After oClePrin.Apri, nCountRows holds the number shown as the registration
                ' number.
                edNumreg.Text = nCountRows.ToString
                '-- imposta le preferenze per la nuova registrazione
                If nGiroAutomNewReg <> 2 Then
                    ' nGiroAutomNewReg -1 checks the giro option and 2 leaves it untouched. Any
                    ' other value unchecks it.
                    If nGiroAutomNewReg = -1 Then
                        tlbGiroIvaIndAutom.Checked = True
                    Else
                        tlbGiroIvaIndAutom.Checked = False
                    End If
                End If
            Else
                If Not tlbApri.Enabled Then oClePrin.bInApri = False : Exit Sub
                nCountRows = NTSCInt(edNumreg.Text)
                ' An existing registration needs a non-zero number typed in edNumreg.
                If nCountRows = 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128849524239402000, "Indicare prima il numero di registrazione da aprire"))
                    oClePrin.bInApri = False
                    Exit Sub
                End If
                If Not oClePrin.Apri(edDatreg.Text, nCountRows, False, _
                                     oMenu.ModuliDittaDitt(DittaCorrente), oMenu.ModuliExtDittaDitt(DittaCorrente), _
                                     cbEscomp.SelectedValue, dsPrin, bFound, nNumreg, _
                                     oMenu.ModuliSupDittaDitt(DittaCorrente)) Then oClePrin.bInApri = False : Me.Cursor = Cursors.Default : Exit Sub

                ' The year value held after the load is matched back to C or P. Otherwise the
                ' combo switches to A and edEsaltro is shown with that value.
                If nNumreg = NTSCInt(dttDitta.Rows(0)("tb_escomp")) Then
                    cbEscomp.SelectedValue = "C"
                ElseIf nNumreg = NTSCInt(dttDitta.Rows(0)("tb_escompp")) Then
                    cbEscomp.SelectedValue = "P"
                Else
                    cbEscomp.SelectedValue = "A"
                    edEsaltro.Visible = True
                    edEsaltro.Text = nNumreg.ToString
                    edNumreg.Text = nCountRows.ToString
                End If

                ' Maps oClePrin.strPnint "S" onto the pressed state of tlbIntegr.
                If oClePrin.strPnint = "S" Then
                    tlbIntegr.Down = True
                Else
                    tlbIntegr.Down = False
                End If

                'SE evidenzia valuta reg
                rows = dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_codvalu <> 0")

                ' Any real row with a non-zero currency code presses tlbValuta. Nothing here
                ' releases it otherwise.
                If rows.Length > 0 Then
                    tlbValuta.Down = True
                End If

            End If

            ' cmdCa is shown when oClePrin.bCa2 is set or when the Cashflow module bit is on for
            ' the company.
            If oClePrin.bCa2 Then
                GctlSetVisEnab(cmdCa, True)
            ElseIf (oMenu.ModuliDittaDitt(DittaCorrente) And ModuliEnum.Cashflow) <> 0 Then
                GctlSetVisEnab(cmdCa, True)
            Else
                cmdCa.Visible = False
            End If
            dcPrin.DataSource = dsPrin.Tables("PRINOT")
            dcIva.DataSource = dsPrin.Tables("MOVIVA")

            dsPrin.AcceptChanges()


            grIva.DataSource = dcIva
            grContr.DataSource = dcPrin
            ' bFirstReg makes GctlSetRoules run only on the first load in this form instance.
            If bFirstReg Then
                bFirstReg = False
                GctlSetRoules()
            End If
            ' Reads ANAZIVA for the year of edDatreg. ai_gesplaf "N" hides the plafond date field
            ' and its label, and finding no row leaves their visibility unchanged.
            oMenu.ValCodiceDb(NTSCDate(edDatreg.Text).Year.ToString, DittaCorrente, "ANAZIVA", "N", "", dtPlaf, "", "", "")
            If dtPlaf.Rows.Count > 0 Then
                If dtPlaf.Rows(0)("ai_gesplaf").ToString = "N" Then
                    edDtcomPlaf.Visible = False
                    lbComplaf.Visible = False
                Else
                    edDtcomPlaf.Visible = True
                    lbComplaf.Visible = True
                End If
                dtPlaf.Clear()
            End If
            ' A header that fails to load puts the form in state 0, but the routine goes on.
            If Not Apri_CaricaTestata(oClePrin.bRegistrazIva) Then SetStato(0)
            If bNuovo = True Then
                ' edNumreg is saved before SetStato(1) and written back afterwards, so the number
                ' set after oClePrin.Apri is kept.
                dti2 = NTSCInt(edNumreg.Text)
                SetStato(1)
                edNumreg.Text = dti2.ToString
            Else
                If oClePrin.bRegistrazIva Then
                    ' For VAT registrations the virtual customer/supplier and VAT rows are added,
                    ' then the lowest real row by pn_riga is deleted and accepted.
                    AggiungiRigaVirtualeCliForn()
                    AggiungiRigaVirtualeIva()
                    dsPrin.Tables("PRINOT").Select("pn_riga > 0", "pn_riga")(0).Delete()
                    dsPrin.Tables("PRINOT").AcceptChanges()
                    SetStato(2)
                Else
                    SetStato(3)
                End If
            End If
            bChange = False
            If oClePrin.bRegistrazIva Then
                If oClePrin.bAutoDoubleIva Then
                Else
                    ' Columns shown only for VAT registrations without bAutoDoubleIva.
                    MI_DARAVE.Visible = True
                    MI_CONTO.Visible = True
                    xx_revcharge.Visible = True
                End If
            End If
            If Not bNuovo Then
                ' For an opened registration where bFound is True: if neither oClePrin.bGiroAutom
                ' nor the toolbar option is set, the user chooses. Yes checks the option; No sets
                ' bGiroAutom so the question is not asked again here.
                If bFound Then
                    If Not oClePrin.bGiroAutom Then
                        If Not tlbGiroIvaIndAutom.Checked Then
                            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127977056509375000, "La registrazione contiene un giroconto automatico Iva indeducibile: " & _
                                                            "setto il giroconto automatico ?")) = Windows.Forms.DialogResult.Yes Then
                                tlbGiroIvaIndAutom.Checked = True
                            Else
                                oClePrin.bGiroAutom = True
                            End If
                        End If
                    End If
                Else
                    ' Without bFound, a checked option together with MOVIVA rows having mi_indetr
                    ' other than 0 means the giro was entered by hand, so the option is unchecked.
                    If tlbGiroIvaIndAutom.Checked And dsPrin.Tables("MOVIVA").Select("mi_indetr <> 0").Length > 0 Then
                        oApp.MsgBoxInfo(oApp.Tr(Me, 127977059145468750, "La registrazione contiene un giroconto Iva indeducibile eseguito manualmente: " & _
                                         vbCrLf & "Tolgo il flag di giroconto Iva indeducibile in automatico"))
                        tlbGiroIvaIndAutom.Checked = False
                    End If

                End If
            End If

            ' Calls the handler directly so the rest of the form follows the final state of the
            ' giro option.
            tlbGiroIvaIndAutom_ItemClick(Me, Nothing)


            ' Refreshes the state that depends on the focused counterpart row for the newly bound
            ' data.
            grvContr_NTSFocusedRowChanged(grvContr, Nothing)

            ' gestione delle stampe fiscali
            Apri_TestStampeFiscali()
            dsPrin.AcceptChanges()

            ' Gestione Flusso da Prima Nota Incassi
            'Se chiamo il Giro da una selezione scadenze disabilito i tool
            Dim bEnabRipristinaContr As Boolean = tlbRecordRipristinaContr.Enabled
            ' Enabled states are captured before the later steps, which may change them, and are
            ' restored at the end unless the grid has focus.
            Dim bEnabCancellaContr As Boolean = tlbRecordCancellaContr.Enabled
            Dim bEnabChiudiRegSaldo As Boolean = tlbChiudiRegSaldo.Enabled
            Dim bEnabZoom As Boolean = tlbZoom.Enabled
            Dim bEnabMenuReg As Boolean = tlbMenuRegistrazione.Enabled
            Dim bEnabStrumenti As Boolean = tlbStrumenti.Enabled

            ' nMaxRiga takes pn_riga of the last PRINOT row. Example: rows 1 to 4 give 4, and an
            ' empty table gives 0.
            oClePrin.nMaxRiga = 0
            If dsPrin.Tables("PRINOT").Rows.Count > 0 Then
                grvContr.FocusedRowHandle = dsPrin.Tables("PRINOT").Rows.Count - 1
                oClePrin.nMaxRiga = NTSCInt(dsPrin.Tables("PRINOT").Rows( _
                                    dsPrin.Tables("PRINOT").Rows.Count - 1)("pn_riga"))
            End If
            oClePrin.bInApri = False

            ' disabilitazione riga vuota
            DisableNewRow()

            ' Focus moves to the first row, and grContr_Leave is called directly to apply its
            ' leave handling.
            grvContr.FocusedRowHandle = 0
            grContr_Leave(Me, Nothing)

            Me.Cursor = Cursors.Default

            ' When bNuovoDaScad is set, the due-date selection opens right after loading.
            If bNuovoDaScad Then
                tlbSelezScad_ItemClick(tlbSelezScad, Nothing)
            End If


            ' Gestione Flusso da Prima Nota Incassi
            ' Ripristino i vecchi Enabled
            If Not grContr.Focused Then
                ' Puts back the toolbar states saved before the load, which undoes changes made
                ' during it.
                tlbRecordRipristinaContr.Enabled = bEnabRipristinaContr
                tlbRecordCancellaContr.Enabled = bEnabCancellaContr
                tlbChiudiRegSaldo.Enabled = bEnabChiudiRegSaldo
                tlbZoom.Enabled = bEnabZoom
                tlbMenuRegistrazione.Enabled = bEnabMenuReg
                tlbStrumenti.Enabled = bEnabStrumenti
            End If
        Catch ex As Exception
            ' An exception still clears bInApri and the wait cursor before the error is reported.
            oClePrin.bInApri = False
            Me.Cursor = Cursors.Default
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
