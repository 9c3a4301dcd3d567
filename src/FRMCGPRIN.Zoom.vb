' Runs the form's zoom (lookup) command by finding which field or grid cell has focus and opening
' the matching lookup, then writing the chosen value back into that field, cell or data row.
' Header fields are tested first: causale, account, total, registration number and the three
' partita fields. After those, NTSFindControlForZoom picks a control, and specific columns of the
' VAT and contra grids get their own lookups. Anything else falls through to NTSCallStandardZoom.
' oParSped carries filters into each lookup and the selection back, and NTSZOOM.strIn carries the
' typed text in and the chosen code out. bSelScadFase2 and oClePrin.bInInsertScadenze are raised
' only while partita rows are written, and the Finally block always lowers them.
Imports SytaVan.CLN__STD

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    ''' <summary>
    ''' The VAT grid and its view are checked below so that a zoom on the mi_conto column opens the
    ''' account lookup restricted to type "S".
    ''' </summary>
    Public WithEvents grIva As NTSGrid
    Public WithEvents grvIva As NTSGridView
    ''' <summary>
    ''' Holds the exercise year used for partita lookups when cbEscomp is set to "A".
    ''' </summary>
    Public WithEvents edEsaltro As NTSTextBoxNum

    ''' <summary>
    ''' Each branch ends with Exit Sub, so only the first matching focus case runs. The grid column
    ''' checks are tested in the written order, and the first match wins.
    ''' </summary>
    Public Overridable Sub tlbZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick

        Dim oControl As Control
        Dim i As Integer
        Dim k As Integer
        ' A fresh parameter object on each call, so no filter or result from a previous zoom
        ' carries over.
        Dim oParSped As New CLE__PATB
        Dim strSmista As String
        Dim strRighe() As String
        Dim strSplit() As String
        Dim strNumreg As String

        Try

            i = 0
            k = 0
            strSmista = ""

            ' Seeds the lookup with the typed text and filters it by chart of accounts and current
            ' year. The field is rewritten only when the returned code differs from what was
            ' typed.
            If edCausale.Focused = True Then
                SetFastZoom(edCausale.Text, oParSped)
                oParSped.bVisGriglia = True
                oParSped.strCodPdc = oClePrin.strCodpcon
                oParSped.nEscomp = oClePrin.nEscompCorr

                NTSZOOM.strIn = edCausale.Text

                NTSZOOM.ZoomStrIn("ZOOMTABCAUC", DittaCorrente, oParSped)

                If NTSZOOM.strIn <> edCausale.Text Then
                    edCausale.NTSTextDB = NTSZOOM.strIn
                End If
                Exit Sub
            End If

            If edConto.Focused Then
                SetFastZoom(edConto.Text, oParSped)
                oParSped.bVisGriglia = True
                ' With no fixed customer/supplier type, the sign decides the proposal:
                ' strSegnoContoCf "A" proposes suppliers ("F") and any other sign proposes
                ' customers ("C"), with bTipoProposto True. A set type is passed as fixed with
                ' bTipoProposto False.
                If oClePrin.strTipoContoCf.Trim = "" Then
                    If oClePrin.strSegnoContoCf = "A" Then
                        oParSped.strTipo = "F"
                    Else
                        oParSped.strTipo = "C"
                    End If
                    oParSped.bTipoProposto = True
                Else
                    oParSped.strTipo = oClePrin.strTipoContoCf
                    oParSped.bTipoProposto = False
                End If

                NTSZOOM.strIn = edConto.Text

                NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oParSped)

                If NTSZOOM.strIn <> edConto.Text Then
                    edConto.NTSTextDB = NTSZOOM.strIn
                End If

                Exit Sub
            End If

            If edTotdoc.Focused Or edTotdoc.Focused Then
                ' The zoom on the total opens the due-dates dialog by invoking the button's click
                ' handler, but only while that button is enabled.
                If cmdScadenze.Enabled Then
                    cmdScadenze_Click(cmdScadenze, New System.EventArgs)
                End If
                Exit Sub
            End If

            If edNumreg.Focused Then
                ' strSmista is passed to the child program and then read back as its answer. The
                ' code expects a date in the first 10 characters and the registration number from
                ' character 12 on.
                strSmista = "APRI;BSCGPRIN"
                oMenu.RunChild("BSCGSTPN", "CLSCGSTPN", "", DittaCorrente, "", "", Nothing, strSmista, True, True)
                If strSmista <> "" Then
                    strNumreg = strSmista.Replace(";", "")
                    ' A reply that is numeric zero once semicolons are removed means no
                    ' registration was picked, so nothing is loaded.
                    If IsNumeric(strNumreg) Then
                        If NTSCInt(strNumreg) = 0 Then
                            Exit Sub
                        End If
                    End If
                    Me.edDatreg.Text = NTSCDate(Mid(strSmista, 1, 10)).ToShortDateString
                    Me.edNumreg.Text = Mid(strSmista, 12)
                    ' The flag is cleared before Apri(False) loads the chosen registration into
                    ' the form.
                    bNuovoDaScad = False
                    Apri(False)
                End If
                Exit Sub
            End If

            If edNumpar.Focused Or edAlfpar.Focused Or edAnnpar.Focused Then
                ' The partita lookup needs a positive customer/supplier account in edConto;
                ' otherwise the zoom does nothing.
                If NTSCInt(edConto.Text) > 0 Then
                    oParSped.lContoCF = NTSCInt(edConto.Text)
                    NTSZOOM.strIn = ""
                    ' "C" takes tb_escomp and "P" takes tb_escompp from the first row of dttDitta,
                    ' while "A" takes edEsaltro. Any other value leaves nEscomp at its default.
                    Select Case cbEscomp.SelectedValue
                        Case "C"
                            oParSped.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escomp"))
                        Case "P"
                            oParSped.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escompp"))
                        Case "A"
                            oParSped.nEscomp = NTSCInt(edEsaltro.Text)
                    End Select

                    ' Outputs are zeroed first, so nonzero values after ZoomStrIn can only come
                    ' from a selection made in the lookup.
                    oParSped.lNumpar = 0
                    oParSped.strAlfpar = ""
                    oParSped.nAnnpar = 0
                    oParSped.dImporto = 0
                    oParSped.dImportoval = 0
                    oParSped.strDatreg = ""
                    oParSped.lNumreg = 0
                    oParSped.nValuta = NTSCInt(edValuta.Text)
                    oParSped.strIntegr = oClePrin.strPnint
                    oParSped.bStanziamenti = False
                    NTSZOOM.ZoomStrIn("ZOOMPARTITARI", DittaCorrente, oParSped)

                    ' The partita is copied only when both number and year are nonzero. The
                    ' alphanumeric part is copied as returned, even if empty.
                    If oParSped.lNumpar <> 0 And oParSped.nAnnpar <> 0 Then
                        edNumpar.NTSTextDB = oParSped.lNumpar.ToString
                        edAlfpar.NTSTextDB = oParSped.strAlfpar
                        edAnnpar.NTSTextDB = oParSped.nAnnpar.ToString
                    End If
                End If

                Exit Sub
            End If

            ' Nothing means no zoomable control has focus, so the command is ignored.
            oControl = Me.NTSFindControlForZoom()

            If oControl Is Nothing Then
                Exit Sub
            End If

            ' Any control whose type name contains "NTSGrid" is treated as a grid. The current
            ' editing value of its default view seeds the fast zoom before the column-specific
            ' branches.
            If oControl.GetType.ToString.IndexOf("NTSGrid") > -1 Then
                Me.SetFastZoom(NTSCStr(CType(CType(oControl, NTSGrid).DefaultView, NTSGridView).EditingValue), oParSped)
                If Me.grIva.Focused And grvIva.FocusedColumn.Name.ToLower = "mi_conto" Then
                    NTSZOOM.strIn = NTSCStr(grvIva.EditingValue)
                    oParSped.bVisGriglia = True
                    oParSped.strTipo = "S"
                    oParSped.bTipoProposto = False
                    NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oParSped)
                    If NTSZOOM.strIn <> NTSCStr(grvIva.EditingValue) Then
                        grvIva.SetFocusedValue(NTSZOOM.strIn)
                    End If
                    Exit Sub
                End If
                ' On the new-item row (negative handle) type "S" is proposed. On an existing row
                ' the row's xx_tcd type and xx_mastrod ledger are proposed instead.
                If Me.grContr.Focused And grvContr.FocusedColumn.Name.ToLower = "pn_conto" Then
                    NTSZOOM.strIn = NTSCStr(grvContr.EditingValue)
                    oParSped.bVisGriglia = True
                    If grvContr.FocusedRowHandle < 0 Then
                        oParSped.strTipo = "S"
                        oParSped.bTipoProposto = True
                    Else
                        oParSped.strTipo = grvContr.NTSGetCurrentDataRow().Item("xx_tcd").ToString
                        oParSped.bTipoProposto = True
                        oParSped.nMastro = CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow().Item("xx_mastrod"))
                    End If
                    ' A blank type from the row falls back to "S". For example, xx_tcd " " gives
                    ' strTipo "S" with bTipoProposto True.
                    If oParSped.strTipo = " " Then
                        oParSped.strTipo = "S"
                        oParSped.bTipoProposto = True
                    End If
                    NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oParSped)
                    If NTSZOOM.strIn <> NTSCStr(grvContr.EditingValue) Then
                        grvContr.SetFocusedValue(NTSZOOM.strIn)
                    End If

                    Exit Sub
                End If
                ' The contra-account column always proposes accounts of type "S".
                If Me.grContr.Focused And grvContr.FocusedColumn.Name.ToLower = "pn_controp" Then
                    NTSZOOM.strIn = NTSCStr(grvContr.EditingValue)
                    oParSped.bVisGriglia = True
                    oParSped.strTipo = "S"
                    oParSped.bTipoProposto = True
                    NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oParSped)
                    If NTSZOOM.strIn <> NTSCStr(grvContr.EditingValue) Then
                        grvContr.SetFocusedValue(NTSZOOM.strIn)
                    End If
                    Exit Sub
                End If

                'Siccome potrebbe essere indifferente fare partire il zoom partite
                'o scadenze solo da queste 4 colonne, controlliamo prima il valore delle
                'colonne stesse
                If Me.grContr.Focused And (grvContr.FocusedColumn.Name.ToLower = "pn_conto" Or         'conto
                                            grvContr.FocusedColumn.Name.ToLower = "pn_numpar" Or        'partita
                                            grvContr.FocusedColumn.Name.ToLower = "pn_annpar" Or        'anno
                                            grvContr.FocusedColumn.Name.ToLower = "pn_alfpar") And grvContr.RowCount > 0 Then  'alfa partita

                    ' A row with no account cannot be matched to a partita, so the zoom stops.
                    If NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_conto").ToString) = 0 Then Exit Sub

                    oParSped.lContoCF = NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_conto").ToString)
                    NTSZOOM.strIn = ""
                    Select Case cbEscomp.SelectedValue
                        Case "C"
                            oParSped.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escomp"))
                        Case "P"
                            oParSped.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escompp"))
                        Case "A"
                            oParSped.nEscomp = NTSCInt(edEsaltro.Text)
                    End Select

                    oParSped.lNumpar = 0
                    oParSped.strAlfpar = ""
                    oParSped.nAnnpar = 0
                    oParSped.dImporto = 0
                    oParSped.dImportoval = 0
                    oParSped.strDatreg = ""
                    oParSped.lNumreg = 0
                    ' Unlike the header branch, the currency comes from the focused row's
                    ' pn_codvalu rather than from edValuta.
                    oParSped.nValuta = NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_codvalu").ToString)
                    oParSped.strIntegr = oClePrin.strPnint
                    oParSped.bStanziamenti = False
                    oParSped.bFlag1 = False

                    ' The row limit subtracts 2 when NTSAllowInsert is set and 1 otherwise.
                    ' Example: RowCount 3 with insert allowed gives limit 1. Row 0 with pn_csriga
                    ' 5 takes the first branch and bFlag1 stays False. Row 1 with pn_csriga 0 goes
                    ' to the second branch and bFlag1 becomes True.
                    If grvContr.FocusedRowHandle < grvContr.RowCount - NTSCInt(IIf(grvContr.NTSAllowInsert, 2, 1)) And NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, "pn_csriga")) <> 0 Then
                        If grvContr.FocusedRowHandle = 0 And grvContr.RowCount - NTSCInt(IIf(grvContr.NTSAllowInsert, 2, 1)) = 0 Then
                            oParSped.bFlag1 = True
                        End If
                    ElseIf (NTSCInt(grvContr.NTSGetCurrentDataRow.Item("pn_csriga")) = 0 Or NTSCInt(grvContr.NTSGetCurrentDataRow.Item("xx_tipoop")) <> 0) And grvContr.NTSAllowInsert Then
                        oParSped.bFlag1 = True
                    ElseIf grvContr.FocusedRowHandle = 0 And grvContr.RowCount - NTSCInt(IIf(grvContr.NTSAllowInsert, 2, 1)) = 0 Then
                        oParSped.bFlag1 = True
                    End If
                    NTSZOOM.ZoomStrIn("ZOOMPARTITARI", DittaCorrente, oParSped)

                    ' Here a selection is recognized by a nonzero year and a non-empty
                    ' alphanumeric part.
                    If oParSped.nAnnpar <> 0 And oParSped.strAlfpar <> "" Then

                        ' Stays raised while the row is filled, and is lowered again at the end of
                        ' this block and in Finally.
                        bSelScadFase2 = True

                        ' A foreign-currency partita is rejected while the currency toolbar toggle
                        ' is up, before the row is touched.
                        If oParSped.nValuta <> 0 And tlbValuta.Down = False Then
                            oApp.MsgBoxErr(oApp.Tr(Me, 128744393304716000, "Impossibile selezionare la partita: la partita selezionata ha un codice valuta diverso da 0 mentre la registrazione corrente non è abilitata per accettare informazioni in valuta"))
                            Exit Sub
                        End If

                        grvContr.NTSGetCurrentDataRow.Item("pn_codvalu") = oParSped.nValuta

                        ' The flag is raised only around the exchange-rate assignment, and Finally
                        ' lowers it if that assignment throws.
                        oClePrin.bInInsertScadenze = True
                        grvContr.NTSGetCurrentDataRow.Item("pn_cambio") = oParSped.dCambio
                        oClePrin.bInInsertScadenze = False

                        ' A negative amount goes to the debit side with its sign flipped. For
                        ' example, dImporto -150 sets pn_dare 150, pn_avere 0 and pn_darave "D".
                        If oParSped.dImporto < 0 Then
                            If pn_dare.Enabled Then
                                With grvContr.NTSGetCurrentDataRow
                                    .Item("pn_numpar") = oParSped.lNumpar
                                    .Item("pn_annpar") = oParSped.nAnnpar
                                    .Item("pn_alfpar") = oParSped.strAlfpar
                                    ' An existing debit is kept unless it is zero or larger than
                                    ' the partita amount. With -150, a pn_dare of 200 is replaced
                                    ' by 150, while 100 is kept.
                                    If NTSCDec(.Item("pn_dare")) = 0 Or NTSCDec(.Item("pn_dare")) > oParSped.dImporto * -1 Then
                                        .Item("pn_dare") = oParSped.dImporto * -1
                                        .Item("pn_avere") = 0
                                        .Item("pn_dareval") = oParSped.dImportoval * -1
                                        .Item("pn_avereval") = 0
                                        .Item("xx_importoda") = oParSped.dImporto * -1
                                        .Item("xx_impvalda") = oParSped.dImportoval * -1
                                        .Item("pn_darave") = "D"

                                        ' Calls the grid's cell-changed handler directly, as if
                                        ' pn_numpar had been edited, so the row's dependent logic
                                        ' runs on the new values.
                                        grvContr_NTSCellValueChanged(grvContr, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(grvContr.FocusedRowHandle,
                                                                                                                                            pn_numpar,
                                                                                                                                          oParSped.lNumpar))
                                    End If

                                    ' Due dates for the partita are added whether or not the
                                    ' amounts were replaced above.
                                    oClePrin.AggiungiScad(NTSCInt(.Item("pn_conto")), NTSCInt(.Item("pn_annpar")), .Item("pn_alfpar").ToString, NTSCInt(.Item("pn_numpar")))

                                End With

                            Else
                                ' When the debit column is locked, the partita is not linked and
                                ' the row keeps its previous values.
                                oApp.MsgBoxErr(oApp.Tr(Me, 128744393378816000, "Non è stato possibile collegare la partita/scadenza in quanto l'importo dovrebbe essere indicato nella colonna DARE BLOCCATA"))
                                Exit Sub
                            End If
                        Else
                            ' A zero or positive amount goes to the credit side. An existing
                            ' credit is kept unless it is zero or larger than dImporto.
                            If pn_avere.Enabled Then
                                With grvContr.NTSGetCurrentDataRow
                                    .Item("pn_numpar") = oParSped.lNumpar
                                    .Item("pn_annpar") = oParSped.nAnnpar
                                    .Item("pn_alfpar") = oParSped.strAlfpar
                                    If NTSCDec(.Item("pn_avere")) = 0 Or NTSCDec(.Item("pn_avere")) > oParSped.dImporto Then
                                        .Item("pn_dare") = 0
                                        .Item("pn_avere") = oParSped.dImporto
                                        .Item("pn_dareval") = 0
                                        .Item("pn_avereval") = oParSped.dImportoval
                                        .Item("xx_importoda") = oParSped.dImporto
                                        .Item("xx_impvalda") = oParSped.dImportoval
                                        .Item("pn_darave") = "A"

                                        grvContr_NTSCellValueChanged(grvContr, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs(grvContr.FocusedRowHandle,
                                                                                                                                            pn_numpar,
                                                                                                                                          oParSped.lNumpar))
                                    End If

                                    oClePrin.AggiungiScad(NTSCInt(.Item("pn_conto")), NTSCInt(.Item("pn_annpar")), .Item("pn_alfpar").ToString, NTSCInt(.Item("pn_numpar")))

                                End With

                            Else
                                oApp.MsgBoxErr(oApp.Tr(Me, 128744393437784000, "Non è stato possibile collegare la partita/scadenza in quanto l'importo dovrebbe essere indicato nella colonna AVERE BLOCCATA"))
                                Exit Sub
                            End If
                        End If

                        ' strDescr lists further partite, one per "§" and fields split by "|".
                        ' Fields used are 3 amount, 4 currency amount, 5 year, 6 alphanumeric
                        ' part, 7 number, 8 currency, 9 exchange rate and 10 account.
                        If oParSped.strDescr.Trim <> "" Then
                            strRighe = oParSped.strDescr.Split(CType("§", Char))
                            For i = 0 To strRighe.Length - 1
                                strSplit = strRighe(i).Split(CType("|", Char))
                                ' An entry with a currency while the currency toggle is up only
                                ' shows an error; the loop goes on with the next entry.
                                If NTSCInt(strSplit(8)) <> 0 And Me.tlbValuta.Down = False Then
                                    oApp.MsgBoxErr(oApp.Tr(Me, 128074702683099389, "Impossibile selezionare la partita: la partita selezionata ha un codice valuta diverso da 0 mentre la registrazione corrente non è abilitata per accettare informazioni in valuta"))
                                Else
                                    ' Each accepted entry appends a PRINOT row, fills it with
                                    ' defaults via CompilaRigaDaCaucset, then overwrites the
                                    ' partita fields and amounts.
                                    dsPrin.Tables("PRINOT").Rows.Add(dsPrin.Tables("PRINOT").NewRow)
                                    oClePrin.CompilaRigaDaCaucset(False, dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1))
                                    With dsPrin.Tables("PRINOT").Rows(dsPrin.Tables("PRINOT").Rows.Count - 1)
                                        .Item("pn_conto") = NTSCInt(strSplit(10))
                                        .Item("pn_numpar") = NTSCInt(strSplit(7))
                                        .Item("pn_annpar") = NTSCInt(strSplit(5))
                                        .Item("pn_alfpar") = strSplit(6)
                                        .Item("pn_codvalu") = NTSCInt(strSplit(8))

                                        oClePrin.bInInsertScadenze = True
                                        .Item("pn_cambio") = NTSCDec(strSplit(9))
                                        oClePrin.bInInsertScadenze = False

                                        ' Same sign rule as the focused row. For example, field 3
                                        ' "-80" gives pn_dare 80 and pn_darave "D", and "80" gives
                                        ' pn_avere 80.
                                        If NTSCDec(strSplit(3)) < 0 Then
                                            .Item("pn_darave") = "D"
                                            .Item("pn_dare") = NTSCDec(strSplit(3)) * -1
                                            .Item("pn_dareval") = NTSCDec(strSplit(4)) * -1
                                            .Item("pn_avere") = 0
                                            .Item("pn_avereval") = 0
                                            .Item("xx_importoda") = NTSCDec(strSplit(3)) * -1
                                            .Item("xx_impvalda") = NTSCDec(strSplit(4)) * -1
                                        Else
                                            .Item("pn_darave") = "A"
                                            .Item("pn_dare") = 0
                                            .Item("pn_dareval") = 0
                                            .Item("pn_avere") = NTSCDec(strSplit(3))
                                            .Item("pn_avereval") = NTSCDec(strSplit(4))
                                            .Item("xx_importoda") = NTSCDec(strSplit(3))
                                            .Item("xx_impvalda") = NTSCDec(strSplit(4))
                                        End If
                                    End With
                                End If
                            Next
                        End If

                        'Siccome è necessario un ciclo è possibile che si ricada in questa parte anche successivamente al primo giro
                        'del ciclo stesso. (Per questo lo imposto a false nuovamente)
                        bSelScadFase2 = False
                    End If
                    ' Exits whether or not a partita was chosen, so the later column branches and
                    ' the standard zoom are skipped.
                    Exit Sub
                End If

                'AREA CODICE PER ZOOM IN GRIGLIA ANADITTA
                If Me.grContr.Focused And grvContr.FocusedColumn.Name.ToLower = "pn_codstsa" Then
                    NTSZOOM.strIn = NTSCStr(grvContr.EditingValue)

                    oParSped.nEscomp = oClePrin.nEscompCorr

                    NTSZOOM.ZoomStrIn("ZOOMANADITASD", DittaCorrente, oParSped)
                    If NTSZOOM.strIn <> NTSCStr(grvContr.EditingValue) Then
                        grvContr.SetFocusedValue(NTSZOOM.strIn)
                    End If
                    Exit Sub
                End If

                'FINE

                NTSCallStandardZoom()
            Else
                ' Controls that are not grids always use the standard zoom.
                NTSCallStandardZoom()
            End If

        Catch Err As Exception

            ' Any exception is routed to GestError with the application's error settings and log
            ' file instead of being rethrown.
            Dim strErr As String = CLN__STD.GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            ' Runs on every exit path, so no early Exit Sub or exception can leave either flag
            ' raised for later edits.
            bSelScadFase2 = False
            oClePrin.bInInsertScadenze = False

        End Try

    End Sub

End Class
