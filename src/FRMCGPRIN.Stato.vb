' Switches a ledger-entry form between an idle read-only state and three entry states, and keeps
' the description, date and foreign-currency fields of the grids in step with the header and the
' focused row. SetStato drives panels, toolbar buttons and editors, and on any nonzero state calls
' VisCampiValuta, edValuta_Validated, TotDarave and SetColumnIva. CorreggiDescrGr rewrites the
' descriptions of the contra rows in dsPrin table PRINOT from the header editors, and runs only
' while oClePrin.bNonValidare is off and bChange is set. VisColonneData and VisColonneValuta show
' or hide grvContr columns from the focused row's data, while VisCampiValuta follows the tlbValuta
' toggle. The oClePrin flags bInApri, bNew, bOpen and bNonValidare are shared state: SetStato sets
' them and CorreggiDescrGr reads them.
Imports SytaVan.CLE__APP
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__SQL
Imports SytaVan.CLE__DTTB
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports SytaVan.CLE__CLDP

Partial Public Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

#Region " Impostazione Stato della Registrazione "

    ''' <summary>
    ''' nStato 0 runs the full reset branch; any other value runs the shared entry setup in the Else
    ''' branch and then the block for 1, 2 or 3, so a value outside 0 to 3 gets only that shared
    ''' setup. Errors are passed to GestError, and Finally clears oClePrin.bInApri so the flag
    ''' cannot stay set after a failure in the reset.
    ''' </summary>
    Public Overridable Sub SetStato(ByVal nStato As Integer)
        'Imposta lo stato della Registrazione
        '0 = Stato iniziale, Sola lettura
        '1 = Registrazione in corso, immissione data/numero documento e causale
        '2 = Registrazione in corso, immissione numeri prot. contabile
        '3 = Registrazione in corso
        Try

            ' Sits before the state test, so this button is hidden in every state.
            tlbApriDaStpn.Visible = False
            If nStato = 0 Then
                bFirstGriIvaEnter = True
                bDopoScadSalva = True
                bCespitiOld = False
                bRitenuteOld = False
                bIntrastat = False

                ' imposta il valore della causale a 0 evita errori in caso di nuova registrazione, al
                ' passaggio fra pag 1° (dati documento) e 3° (contropartite)
                edCausale.Text = "0"

                fmIVA.Enabled = True
                pnDocumento.Visible = False
                ' The filter panel is shown only when nFiltMaxRow is positive; otherwise its
                ' visibility is left as it was.
                If nFiltMaxRow > 0 Then fmFilt.Visible = True
                pnCorpo.Visible = False
                pnPiede.Visible = False
                pnIVA.Visible = False
                cmdDich.Visible = False
                'Toolbar
                GctlSetVisEnab(tlbNuovo, False)
                ' Some buttons go through GctlSetVisEnab, while others only have Enabled cleared,
                ' so those stay visible but greyed out.
                GctlSetVisEnab(tlbNuovoScad, False)
                GctlSetVisEnab(tlbApri, False)
                GctlSetVisEnab(tlbApridaNumprot, False)
                tlbSalva.Enabled = False
                tlbChiudiRegSaldo.Enabled = False
                tlbCancella.Enabled = False
                tlbRipristina.Enabled = False
                tlbRecordRipristinaContr.Enabled = False
                tlbRecordCancellaContr.Enabled = False
                tlbRecordCancellaIva.Visible = False
                tlbMenuRegistrazione.Enabled = False
                tlbZoomStanziamenti.Enabled = False
                tlbNavigazione.Enabled = False
                GctlSetVisEnab(tlbCambioDitta, False)
                GctlSetVisEnab(tlbIntegr, False)
                GctlSetVisEnab(tlbValuta, False)
                tlbPVR.Enabled = False
                pnFisso.Enabled = True
                edCausale.Enabled = True
                edCambio.Enabled = False
                GctlSetVisEnab(cmdScorporo, False)
                cmdScorporo.Visible = False

                'Documento
                Dim MyCtrl As Control
                ' Every control in fmIVA except the one named "NtsPanel1" is first passed to
                ' GctlSetVisEnab with True. The calls that follow pass the document and contra
                ' fields with False, so they must stay after this loop or the loop would override
                ' them.
                For Each MyCtrl In fmIVA.Controls
                    If MyCtrl.Name <> "NtsPanel1" Then GctlSetVisEnab(MyCtrl, True)
                Next
                lbNota.Text = ""
                lbNota.Visible = False
                GctlSetVisEnab(grContr, True)
                GctlSetVisEnab(grIva, False)
                GctlSetVisEnab(edDtcomIva, False)
                GctlSetVisEnab(edDtcomPlaf, False)
                GctlSetVisEnab(edRegiva1, False)
                GctlSetVisEnab(edRegiva2, False)
                GctlSetVisEnab(edAlfpro1, False)
                GctlSetVisEnab(edAlfpro2, False)
                GctlSetVisEnab(edNumpro1, False)
                GctlSetVisEnab(edNumpro2, False)
                GctlSetVisEnab(edConto, False)
                GctlSetVisEnab(edValuta, False)
                GctlSetVisEnab(edAlfdoc, False)
                GctlSetVisEnab(edNumdoc, False)
                GctlSetVisEnab(edDatdoc, False)
                GctlSetVisEnab(edTotdoc, False)
                GctlSetVisEnab(edTotdocv, False)
                ' The two totals are reached through ButtonEdit-typed variables so that
                ' Properties.ReadOnly can be cleared, which makes both totals editable again after
                ' a previous registration.
                Dim xedTotDoc As DevExpress.XtraEditors.ButtonEdit = edTotdoc
                Dim xedTotDocv As DevExpress.XtraEditors.ButtonEdit = edTotdocv
                xedTotDoc.Properties.ReadOnly = False
                xedTotDocv.Properties.ReadOnly = False
                GctlSetVisEnab(pn_conto, False)
                GctlSetVisEnab(pn_dare, False)
                GctlSetVisEnab(pn_dareval, False)
                GctlSetVisEnab(pn_avere, False)
                GctlSetVisEnab(pn_avereval, False)
                GctlSetVisEnab(xx_importoda, False)
                GctlSetVisEnab(xx_impvalda, False)
                GctlSetVisEnab(pn_darave, False)
                GctlSetVisEnab(pn_codvalu, False)
                GctlSetVisEnab(pn_cambio, False)
                lbHelp.Text = ""
                lbDesatti.Text = ""
                edSaldo.Text = "0"
                edDatreg.Focus()
                ' CorreggiDescrGr rewrites descriptions only when bNew or bOpen is set, so
                ' clearing both here stops any description rewrite until a registration is created
                ' or opened.
                oClePrin.bOpen = False
                oClePrin.bNew = False
                'imposta colonne di focus della gestione IVA e Contropartite
                grvIva.FocusedColumn = MI_CODIVA
                grvContr.FocusedColumn = pn_conto
                grvContr.NTSAllowInsert = True

                'se la ditta corrente gestisce le scadenze ricavate dalla riconciliazione PVR
                If oClePrin.bGestPVR Then
                    GctlSetVisEnab(tlbScadPVR, False)
                Else
                    tlbScadPVR.Enabled = False
                End If
                'se la ditta corrente gestisce le scadenze ricavate dalla riconciliazione MAV
                If oClePrin.bGestMAV Then
                    GctlSetVisEnab(tlbScadMav, False)
                Else
                    tlbScadMav.Enabled = False
                End If
                If oClePrin.bGestBancoposta Then
                    GctlSetVisEnab(tlbScadBancoposta, False)
                Else
                    tlbScadBancoposta.Enabled = False
                End If
                ' bInApri stays set while the header fields below are blanked, so that a
                ' description rewrite triggered by these changes does not set
                ' oClePrin.bPrinHasChanges.
                oClePrin.bInApri = True

                ' imposta il valore della causale a 0 evita errori in caso di nuova registrazione, al
                ' passaggio fra pag 1° (dati documento) e 3° (contropartite)
                edCausale.Text = "0"
                lbCausale.Text = ""

                ' The series fields get a single space rather than an empty string, which matches
                ' the " " fallback CorreggiDescrGr writes into pn_descr.
                edAlfdoc.Text = " "
                edNumdoc.Text = "0"
                edDatdoc.Text = ""
                edDescr.Text = ""
                edValuta.Text = "0"
                lbValuta.Text = ""
                edCambio.Text = "0"
                ' The reference year comes from the registration date converted through NTSCDate,
                ' so it follows whatever edDatreg holds at reset time.
                edAnnpar.Text = NTSCDate(edDatreg.Text).Year.ToString
                edCodCcos.Text = "0"
                edAlfpar.Text = " "
                edNumpar.Text = "0"
                edConto.Text = "0"
                lbConto.Text = ""
                edTotdoc.Text = "0"
                edTotdocv.Text = "0"
                edCodpaga.Text = "0"
                edCodbanc.Text = "0"
                lbCodpaga.Text = ""
                lbCodbanc.Text = ""

                ' imposta il valore della data di competenza plafond
                If strDataPlafondProposta = "D" Then
                    ' se la data documento non è compilata
                    If edDatdoc.Text.Trim = "" Then
                        ' assegno la data di registrazione
                        edDtcomPlaf.Text = edDatreg.Text
                    Else
                        ' altrimenti assegno la data documento
                        edDtcomPlaf.Text = edDatdoc.Text
                    End If
                Else
                    ' altrimenti assegno la data di registrazione
                    edDtcomPlaf.Text = edDatreg.Text
                End If
                ' Both competence dates start from the registration date. Because edDatdoc was
                ' emptied just above, the plafond date in the preceding block also resolves to
                ' edDatreg whichever proposal mode is set.
                edDtcomIva.Text = edDatreg.Text
                ' Validation is turned back on here, so later edits run their validators and
                ' CorreggiDescrGr again.
                oClePrin.bInApri = False
                oClePrin.bNonValidare = False
                'imposta il focus sulla griglia IVA
                grvIva.NTSMoveFirstRowColunn()
                'imposta il focus sulla griglia Contropartite
                grvContr.NTSMoveFirstRowColunn()
                ' The contra grid stays enabled in the idle state, while its record-level restore
                ' and delete buttons stay off.
                grvContr.Enabled = True
                tlbRecordRipristinaContr.Enabled = False
                tlbRecordCancellaContr.Enabled = False
                tlbChiudiRegSaldo.Enabled = False
                tlbZoom.Enabled = True
                tlbMenuRegistrazione.Enabled = False
                tlbStrumenti.Enabled = True
                'Inizializzazione variabili
                edNumreg.Text = "0"

            Else
                ' Every entry state starts here: the last zoomed account is forgotten and the
                ' currency fields are aligned with the tlbValuta toggle before any state-specific
                ' block runs.
                nUltContoZoom = 0
                VisCampiValuta()
                'Toolbar
                tlbNuovo.Enabled = False
                tlbNuovoScad.Enabled = False
                tlbApri.Enabled = False
                tlbApridaNumprot.Enabled = False
                GctlSetVisEnab(tlbSalva, False)
                GctlSetVisEnab(tlbRipristina, False)
                GctlSetVisEnab(tlbCancella, False)
                GctlSetVisEnab(tlbMenuRegistrazione, False)
                ' The provisions zoom button is touched only when the company manages provisions.
                If oClePrin.bGestStanziamenti Then
                    GctlSetVisEnab(tlbZoomStanziamenti, False)
                End If
                tlbCambioDitta.Enabled = False
                tlbIntegr.Enabled = False
                tlbValuta.Enabled = False
                ' The fixed header panel is locked in every entry state.
                pnFisso.Enabled = False
                'N.B. Su edValuta dopo aver avuto la possibilita di impostare il risultato della query dei
                '     parametri non cancellare le valute sui movimenti
                edValuta_Validated(edValuta, Nothing)
                ' Committing dsPrin after edValuta_Validated makes the values set by that handler
                ' the unchanged baseline, so they are not reported as pending row changes.
                dsPrin.AcceptChanges()
                'ricontrolla che il totale dare corrisponda con il totale avere
                TotDarave(False)
                ' Runs after the debit/credit check so the VAT columns reflect the data just
                ' accepted.
                SetColumnIva()
                edDescr.Focus()
            End If

            ' State 1 shows only the document panel, for entering document data and causal code.
            If nStato = 1 Then
                'Abilita la toolbar per permettere di immettere data/numero documento/causale
                tlbCancella.Enabled = False
                'inserimento giro automatico
                If nGiroAutomNewReg <> 2 Then
                    If nGiroAutomNewReg = -1 Then
                        tlbGiroIvaIndAutom.Checked = True
                    Else
                        tlbGiroIvaIndAutom.Checked = False
                    End If
                    tlbGiroIvaIndAutom_ItemClick(Me, Nothing)
                End If
                'Documento
                pnDocumento.Visible = True
                fmFilt.Visible = False
                pnCorpo.Visible = False
                pnPiede.Visible = False
                'Forza per l'applicazione dei valori Default
                GctlApplicaDefaultValue(False)
                edCausale.Focus()
            End If

            ' State 2 shows body, footer and VAT panel, and re-runs both VAT register validators
            ' with empty event arguments so that dependent fields are refreshed.
            If nStato = 2 Then
                pnDocumento.Visible = True
                fmFilt.Visible = False
                pnCorpo.Visible = True
                pnPiede.Visible = True
                edRegiva1_Validated(edRegiva1, Nothing)
                edRegiva2_Validated(edRegiva2, Nothing)
                pnIVA.Visible = True
                If oClePrin.bModDII = True Then
                    cmdDich.Visible = True
                End If
                ' Document number and date labels are bolded in state 2; state 3 restores the
                ' regular style, each time by building a new Font from the current one.
                lbNumdoc.Font = New Font(lbNumdoc.Font, FontStyle.Bold)
                lbDatdoc.Font = New Font(lbDatdoc.Font, FontStyle.Bold)
                edCausale.Enabled = False
                ' Once MOVIVA has rows, the register fields are only disabled; with no VAT rows
                ' they go through GctlSetVisEnab with False instead.
                If dsPrin.Tables("MOVIVA").Rows.Count > 0 Then
                    edRegiva1.Enabled = False
                    edRegiva2.Enabled = False
                Else
                    GctlSetVisEnab(edRegiva1, False)
                    GctlSetVisEnab(edRegiva2, False)
                End If
                edValuta.Enabled = False
                ' Tab order is recomputed after the visibility changes above.
                NTSCorreggiTabIndex(Me)
                edDescr.Focus()
            End If
            ' State 3 is entry without VAT: the VAT panel is hidden and the whole fmIVA frame is
            ' disabled.
            If nStato = 3 Then
                pnDocumento.Visible = True
                fmFilt.Visible = False
                pnCorpo.Visible = True
                pnPiede.Visible = True
                pnIVA.Visible = False
                fmIVA.Enabled = False
                cmdDich.Visible = False
                lbNumdoc.Font = New Font(lbNumdoc.Font, FontStyle.Regular)
                lbDatdoc.Font = New Font(lbDatdoc.Font, FontStyle.Regular)
                edValuta.Enabled = False
                edCausale.Enabled = False
                NTSCorreggiTabIndex(Me)
                edDescr.Focus()
            End If

        Catch ex As Exception
            ' The exception is handed to GestError with the form, the application's error info and
            ' its log file.
            Dim sMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            oClePrin.bInApri = False
        End Try
    End Sub

#End Region

#Region "CorreggiDescrGr"

    ''' <summary>
    ''' Rewrites pn_descr on every PRINOT row once the header has changed, choosing the text by each
    ''' row's xx_autdescau mode. It exits early when oClePrin is missing, when validation is
    ''' suspended, or when bChange is not set.
    ''' </summary>
    Public Overridable Sub CorreggiDescrGr()
        Dim nTemp As Integer
        Dim strDescrAti As String = ""
        Dim strDescrNew As String = ""
        Dim j As Integer = 0

        Try
            If oClePrin Is Nothing Then Exit Sub
            ' se il flag "non validare" è attivo, esce ...
            If oClePrin.bNonValidare Then Exit Sub
            ' cambiamenti effettivi nel conto intestazione delle contropartite ? (da verificare)
            If Not bChange Then Exit Sub
            ' Requires at least one row with pn_riga above 0 and a registration that is new or
            ' open. Since And does not short-circuit, both conditions are always evaluated.
            If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 And (oClePrin.bNew Or oClePrin.bOpen) Then
                ' Confirmation is asked only when more than one such row exists. Answering No
                ' clears bChange, so the question is not repeated until the header changes again.
                If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 1 Then
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127984674258906250, "Correggo le descrizioni su tutte le righe delle contropartite?")) = DialogResult.No Then
                        bChange = False
                        Exit Sub
                    End If
                End If
                ' VAT registrations take the customer/supplier account text from
                ' oClePrin.strContoCF; otherwise the first row's xx_conto is used. Rows(0) exists
                ' because the check above found at least one row.
                If oClePrin.bRegistrazIva Then
                    strDescrAti = oClePrin.strContoCF.Trim
                Else
                    strDescrAti = dsPrin.Tables("PRINOT").Rows(0).Item("xx_conto").ToString.Trim
                End If
                ' The account text is capped at 255 characters before it is combined into
                ' descriptions.
                If strDescrAti.Length > 255 Then
                    strDescrAti = strDescrAti.Substring(0, 255)
                End If
                Dim dwRow As DataRow
                For j = 0 To dsPrin.Tables("PRINOT").Rows.Count - 1
                    dwRow = dsPrin.Tables("PRINOT").Rows(j)
                    ' Mode 0 and any unknown mode copy the header description. Mode 1 builds the
                    ' document reference: with number 12 and series "B" it gives the date text, a
                    ' space, "12", a space and "/B". A number of 0 leaves that part empty, giving
                    ' two spaces. Mode 2 appends the account text to mode 1, and mode 3 uses only
                    ' the account text.
                    Select Case NTSCInt(dwRow("xx_autdescau"))
                        Case 0
                            ' descrizione della testata
                            strDescrNew = edDescr.Text.Trim & " "
                        Case 1
                            strDescrNew = edDatdoc.Text & " "
                            strDescrNew &= IIf(NTSCInt(edNumdoc.Text).ToString <> "0", NTSCInt(edNumdoc.Text).ToString, "").ToString
                            strDescrNew &= " "
                            strDescrNew &= IIf(edAlfdoc.Text.Trim = "", "", "/" & edAlfdoc.Text).ToString
                        Case 2
                            strDescrNew = edDatdoc.Text & " "
                            strDescrNew &= IIf(NTSCInt(edNumdoc.Text).ToString <> "0", NTSCInt(edNumdoc.Text).ToString, "").ToString
                            strDescrNew &= " "
                            strDescrNew &= IIf(edAlfdoc.Text.Trim = "", "", "/" & edAlfdoc.Text).ToString
                            strDescrNew &= " "
                            strDescrNew &= strDescrAti
                        Case 3 'solo estremi del conto anagrafico
                            strDescrNew = strDescrAti.Trim & " "
                        Case Else
                            ' descrizione della testata
                            strDescrNew = edDescr.Text.Trim & " "
                    End Select
                    ' se il nuovo valore è più lungo di 255 lo tronca a 255
                    If strDescrNew.Length > 255 Then strDescrNew = strDescrNew.Substring(0, 255)
                    ' Trimming comes after the 255 cut. An empty result becomes one space, so mode
                    ' 0 with a blank header description stores " ".
                    strDescrNew = strDescrNew.Trim
                    If strDescrNew = "" Then strDescrNew = " "
                    dwRow("pn_descr") = strDescrNew
                    ' Rows without an account code get their account description cleared.
                    If NTSCInt(dwRow("pn_conto")) = 0 Then
                        dwRow("xx_conto") = ""
                    End If
                    ' Each rewritten row is accepted at once, so its RowState does not report the
                    ' rewrite; the change is signalled through bPrinHasChanges below instead.
                    dwRow.AcceptChanges()
                    dwRow = Nothing
                Next
            End If

            ' bChange is cleared even when no row qualified, so the next call exits until the
            ' header changes again.
            bChange = False
            ' modifica effettuata in apertura, non viene segnata come modifica attiva ...
            If Not oClePrin.bInApri Then
                oClePrin.bPrinHasChanges = True
            End If

        Catch ex As Exception
            Dim sMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

#Region "VisCampiValuta"

    ''' <summary>
    ''' With tlbValuta pressed, the header currency fields are shown, and each currency-amount
    ''' column is shown only if its base amount column is visible. With it released, every currency
    ''' field and column is hidden whatever its base column shows.
    ''' </summary>
    Public Overridable Sub VisCampiValuta()
        Try
            If tlbValuta.Down Then
                lbValutalabel.Visible = True
                edValuta.Visible = True
                lbValuta.Visible = True
                lbCambio.Visible = True
                edCambio.Visible = True
                edTotdocv.Visible = True
                If MI_IMPONIB.Visible Then MI_IMPONIBVAL.Visible = True
                If MI_IMPORTO.Visible Then MI_IMPVAL.Visible = True
                If pn_dare.Visible Then pn_dareval.Visible = True
                If pn_avere.Visible Then pn_avereval.Visible = True
                If xx_importoda.Visible Then xx_impvalda.Visible = True
                pn_codvalu.Visible = True
                xx_desvalu.Visible = True
                pn_cambio.Visible = True
            Else
                lbValutalabel.Visible = False
                edValuta.Visible = False
                lbValuta.Visible = False
                lbCambio.Visible = False
                edCambio.Visible = False
                edTotdocv.Visible = False
                MI_IMPONIBVAL.Visible = False
                MI_IMPVAL.Visible = False
                pn_dareval.Visible = False
                pn_avereval.Visible = False
                xx_impvalda.Visible = False
                pn_codvalu.Visible = False
                xx_desvalu.Visible = False
                pn_cambio.Visible = False
            End If
        Catch ex As Exception
            Dim sMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " VisColonneData"

    ''' <summary>
    ''' With no focused contra row, or no data row behind it, all three date columns are hidden.
    ''' Otherwise xx_accperi of the row picks which ones GctlSetVisEnab shows, and an unlisted code
    ''' leaves them as they were.
    ''' </summary>
    Public Overridable Sub VisColonneData()
        Try
            If grvContr.FocusedRowHandle < 0 Then
                pn_datini.Visible = False
                pn_datfin.Visible = False
                pn_dtvaluta.Visible = False
            Else
                If grvContr.NTSGetCurrentDataRow Is Nothing Then
                    pn_datini.Visible = False
                    pn_datfin.Visible = False
                    pn_dtvaluta.Visible = False
                Else
                    Dim strAccPeri As String = grvContr.NTSGetCurrentDataRow.Item("xx_accperi").ToString
                    If strAccPeri = "N" Then
                        'N - Assente SCONTRINI, RIVALUTAZIONI
                        pn_datini.Visible = False
                        pn_datfin.Visible = False
                        pn_dtvaluta.Visible = False
                    ElseIf strAccPeri = "I" Then
                        'I - Ignorata SCONTRINI, RIVALUTAZIONI
                        pn_datini.Visible = False
                        pn_datfin.Visible = False
                        pn_dtvaluta.Visible = False
                    ElseIf strAccPeri = "S" Then
                        'S - Completa
                        GctlSetVisEnab(pn_datini, True)
                        GctlSetVisEnab(pn_datfin, True)
                        pn_dtvaluta.Visible = False
                    ElseIf strAccPeri = "D" Then
                        'D - Solo data inizio
                        GctlSetVisEnab(pn_datini, True)
                        pn_datfin.Visible = False
                        pn_dtvaluta.Visible = False
                    ElseIf strAccPeri = "V" Then
                        'V - Solo data valuta
                        pn_datini.Visible = False
                        pn_datfin.Visible = False
                        GctlSetVisEnab(pn_dtvaluta, True)
                    End If
                End If
            End If

        Catch ex As Exception
            Dim sMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " VisColonneValuta"

    ''' <summary>
    ''' bOk decides whether the currency amount, description and exchange-rate columns of the contra
    ''' grid are shown. A new row, meaning no focused handle or pn_riga of 0, follows the header
    ''' currency in edValuta; an existing row follows its own pn_codvalu. For example, a new row
    ''' with edValuta at 0 gives bOk False and hides them.
    ''' </summary>
    Public Overridable Sub VisColonneValuta()
        'Visualizza/disabilita le colonne delle valuta diversa


        Dim bOk As Boolean = False
        Try
            If tlbValuta.Down Then
                pn_codvalu.Visible = True
            Else
                pn_codvalu.Visible = False
            End If

            ' The currency-code column visibility set just above is the gate, so with tlbValuta
            ' released bOk stays False.
            If pn_codvalu.Visible = True Then
                If grvContr.FocusedRowHandle < 0 Then
                    'Nuova riga
                    If NTSCInt(edValuta.Text) = 0 Then
                        bOk = False
                    Else
                        bOk = True
                    End If
                Else
                    'Riga Esistente
                    If NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_riga")) = 0 Then
                        'Nuova riga
                        If NTSCInt(edValuta.Text) = 0 Then
                            bOk = False
                        Else
                            bOk = True
                        End If
                    Else
                        'Riga Esistente
                        If NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_codvalu")) = 0 Then
                            bOk = False
                        Else
                            bOk = True
                        End If
                    End If
                End If
            Else
                bOk = False
            End If

            ' When shown, the debit, credit and from-amount currency columns appear only beside a
            ' visible base column; when hidden, all five go regardless.
            If bOk Then
                If pn_dare.Visible Then pn_dareval.Visible = True
                If pn_avere.Visible Then pn_avereval.Visible = True
                xx_desvalu.Visible = True
                pn_cambio.Visible = True
                If xx_importoda.Visible Then xx_impvalda.Visible = True
            Else
                pn_dareval.Visible = False
                pn_avereval.Visible = False
                xx_desvalu.Visible = False
                pn_cambio.Visible = False
                xx_impvalda.Visible = False
            End If

        Catch ex As Exception
            Dim sMsg As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

End Class
