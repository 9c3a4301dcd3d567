' Handles the toolbar and menu items of the accounting-entry form: zooms that fill the focused
' cell of the counterpart grid (grContr over PRINOT) or the VAT grid (grIva over MOVIVA), deleting
' and restoring rows in those grids, and opening linked child windows. The edit handlers read the
' focused grid row, hand the change to oClePrin, commit the dataset with dsPrin.AcceptChanges,
' then recompute which header controls stay editable and end with TotDarave(False) to refresh the
' totals. Zoom handlers pass their inputs through a CLE__PATB instance and the shared strIn field,
' then read results back from both. Each handler wraps its body in Try/Catch and routes exceptions
' to GestError, so a failure shows an error instead of escaping the event.
Imports SytaVan.CLN__STD

Partial Public Class FRMCGPRIN

#Region " Codice MIO"

  '-----------------------------------------------------------------------------------------------------
  Inherits FRM__CHIL
  '-----------------------------------------------------------------------------------------------------

#Region "Menu a tendina  (Tastivoletto)"

#Region "Menu a tendina zooms (Tastivoletto)"

  '--------------------------------------------------------------------------------
  Public Overridable Sub tlbZoomRecenti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoomRecenti.ItemClick
    Dim oControl As System.Windows.Forms.Control = Nothing
    Dim oClePatb As New CLE__PATB
    Try
      ' The zoom works only while the counterpart grid has focus on the pn_conto column; from any
      ' other cell the menu item does nothing.
      If (grContr.Focused And (Me.grvContr.FocusedColumn.Name.ToLower = "pn_conto")) Then
        strIn = NTSCStr(grvContr.EditingValue)
        ' ZoomStrIn is called with an empty CLE__PATB, so the recent-accounts zoom gets no context
        ' from the header fields.
        ZoomStrIn("ZOOMCONTIRECENTI", DittaCorrente, oClePatb)
        ' The cell is written only when strIn differs from the editing value after the zoom, so a
        ' cancelled zoom or the same code chosen again leaves the grid and its change state
        ' untouched.
        If strIn <> NTSCStr((grvContr.EditingValue)) Then
          grvContr.SetFocusedValue(strIn)
        End If
      End If
    Catch ex As Exception
      Dim bRitorno As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '--------------------------------------------------------------------------------
  Public Overridable Sub tlbZoomSottocontiCliFor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoomSottocontiCliFor.ItemClick
    Dim oClePatb As New CLE__PATB
    Try
      ' Nothing happens until the document panel is shown, and the zoom is refused with a message
      ' when the VAT grid is hidden.
      If pnDocumento.Visible = False Then Exit Sub
      If grIva.Visible = False Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 130398005360049576, "Attenzione!" + vbCrLf + "Funzionalità abilitata solo su registrazioni di tipo Iva."))
        Exit Sub
      End If
      If (grContr.Focused And (Me.grvContr.FocusedColumn.Name.ToLower = "pn_conto")) Then
        strIn = NTSCStr(grvContr.EditingValue)
        ' Same zoom as the recent-accounts item, but it also sends the type "A", the header
        ' account, the registration date and the registration number, so the zoom can be narrowed
        ' to this registration.
        oClePatb.strTipo = "A"
        oClePatb.lContoCF = NTSCInt(Me.edConto.Text)
        oClePatb.strDatreg = Me.edDatreg.Text
        oClePatb.lNumreg = NTSCInt(Me.edNumreg.Text)
        ZoomStrIn("ZOOMCONTIRECENTI", DittaCorrente, oClePatb)
        If strIn <> NTSCStr((grvContr.EditingValue)) Then
          grvContr.SetFocusedValue(strIn)
        End If
      End If
    Catch ex As Exception
      Dim bRitorno As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbZoomCodiciIvaCliFor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoomCodiciIvaCliFor.ItemClick
    Dim oClePatb As New CLE__PATB
    Try
      If Me.pnDocumento.Visible = False Then Exit Sub
      If Me.grIva.Visible = False Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 130398055956287842, "Attenzione!" + vbCrLf + "Funzionalità abilitata solo su registrazioni di tipo Iva."))
        Exit Sub
      End If
      ' Mirrors the previous handler on the VAT grid's mi_codiva column, sending type "I" with the
      ' same header context.
      If (Me.grIva.Focused And (Me.grvIva.FocusedColumn.Name.ToLower = "mi_codiva")) Then
        strIn = NTSCStr(grvIva.EditingValue)
        oClePatb.strTipo = "I"
        oClePatb.lContoCF = NTSCInt(Me.edConto.Text)
        oClePatb.strDatreg = Me.edDatreg.Text
        oClePatb.lNumreg = NTSCInt(Me.edNumreg.Text)
        ZoomStrIn("ZOOMCONTIRECENTI", DittaCorrente, oClePatb)
        If strIn <> NTSCStr((grvIva.EditingValue)) Then
          grvIva.SetFocusedValue(strIn)
        End If
      End If
    Catch ex As Exception
      Dim bRitorno As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '----------------------------------------------------------------------------------------------

#End Region

#Region "Menu a tendina torna alla griglia (Tastivoletto)"

  '------------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbRecordCancellaContr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordCancellaContr.ItemClick
    Dim lRigacancella As Integer = 0
    Try
      ' The delete item is shared by both grids; while the VAT grid holds focus, the click is
      ' forwarded to the VAT delete handler.
      If grIva.ContainsFocus = True Then
        tlbRecordCancellaIva_ItemClick(tlbRecordCancellaIva, Nothing)
        Exit Sub
      End If
      ' A negative row handle means no data row is focused, so there is nothing to delete.
      If Me.grvContr.FocusedRowHandle < 0 Then Exit Sub
      ' The last data row is exempt from this check: RowCount also counts the new-item row when
      ' insertion is allowed, hence minus 2 rather than minus 1. For example, with RowCount 5 and
      ' insertion on, only handles 0 to 2 are checked. Only rows with a nonzero pn_csriga are
      ' checked.
      If (Me.grvContr.FocusedRowHandle < (Me.grvContr.RowCount - NTSCInt(IIf(Me.grvContr.NTSAllowInsert, 2, 1))) And _
         NTSCInt(Me.grvContr.GetRowCellValue(Me.grvContr.FocusedRowHandle, "pn_csriga")) <> 0) Then
        ' Rows proposed by the causale must be deleted bottom-up. If the focused row has pn_csriga
        ' 2 and any real row (pn_riga > 0) has pn_csriga 3, the delete is refused.
        If dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_csriga > -1 AND pn_csriga > " + NTSCInt(Me.grvContr.GetRowCellValue(Me.grvContr.FocusedRowHandle, "pn_csriga")).ToString).Length > 0 Then
          oApp.MsgBoxErr(oApp.Tr(Me, 127982104874687500, "Attenzione: prima di cancellare la riga selezionata occorre cancellare quelle sottostanti proposte dalla causale contabile"))
          Exit Sub
        End If
      End If
      ' pn_riga is read before the delete removes the row, because grvContrCancellaRigheCollegate
      ' needs it afterwards to find the linked rows.
      lRigacancella = NTSCInt(grvContr.NTSGetCurrentDataRow("pn_riga"))
      'Se cancello l'ultima riga lui torna a descrizione
      If dsPrin.Tables("PRINOT").Rows.Count = 1 Then Me.edDescr.Focus()
      'cancellazione righe collegate causale Giornale
      If Not grvContr.NTSGetCurrentDataRow Is Nothing Then
        ' oClePrin may veto the delete before anything changes; in that case neither the row nor
        ' its linked rows are touched.
        If Not oClePrin.TestPreGrvContrCancellaRigheCollegate(grvContr.NTSGetCurrentDataRow) Then Exit Sub
      End If

      ' If the grid delete fails or is declined, the handler exits before the linked rows are
      ' removed.
      If Not grvContr.NTSDeleteRigaCorrente(dcPrin, False, Nothing) Then Exit Sub
      oClePrin.grvContrCancellaRigheCollegate(lRigacancella)
      ' AcceptChanges drops the rows marked Deleted. Without it, Rows.Count below would still
      ' include them and the causale would stay locked.
      dsPrin.AcceptChanges()
      ' The causale can be edited only when there are no VAT rows and no real counterpart rows
      ' left; if VAT rows remain, its enabled state is left as it is.
      If dsPrin.Tables("MOVIVA").Rows.Count = 0 Then
        If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
          Me.edCausale.Enabled = True
        Else
          Me.edCausale.Enabled = False
        End If
      End If
      ' New rows are allowed again only when the grid holds no real rows; otherwise DisableNewRow
      ' keeps insertion off.
      If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
        Me.grvContr.NTSAllowInsert = True
      Else
        DisableNewRow()
      End If
      dsPrin.AcceptChanges()
      'lancio totale Darave
      TotDarave(False)
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '-----------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbRecordRipristinaContr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordRipristinaContr.ItemClick
    Try
      ' bNonValidare stays True only for the restore itself and is reset on every exit: a refused
      ' restore, a completed restore, and the Catch block.
      oClePrin.bNonValidare = True
      If Not grvContr.NTSRipristinaRigaCorrenteBefore(dcPrin, False) Then
        oClePrin.bNonValidare = False
        Exit Sub
      End If
      'ripristino manuale
      oClePrin.PrinRecordRipristina(dcPrin.Position, dcPrin.Filter)

      oClePrin.bNonValidare = False

      ' The grid's after-restore step runs only after validation has been turned back on.
      grvContr.NTSRipristinaRigaCorrenteAfter()
      dsPrin.AcceptChanges()

      ' If no VAT rows and no real counterpart rows remain, both insertion and the causale are
      ' re-enabled; with counterpart rows the causale is locked; with VAT rows both are left as
      ' they are.
      If dsPrin.Tables("MOVIVA").Rows.Count = 0 Then
        If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
          Me.grvContr.NTSAllowInsert = True
          Me.edCausale.Enabled = True
        Else
          Me.edCausale.Enabled = False
        End If
      End If
      ' AggiungiRigheIvaGriControp runs after the restored row is committed and before the totals
      ' are recomputed.
      AggiungiRigheIvaGriControp()
      dsPrin.AcceptChanges()
      'lancio totale Darave
      TotDarave(False)

    Catch ex As Exception
      oClePrin.bNonValidare = False
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub
  '-----------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbRecordCancellaIva_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordCancellaIva.ItemClick
    Dim rowsCancellaR As DataRow()
    Dim lRigacancella As Integer = 0, i As Integer = 0

    Try
      If grvIva.FocusedRowHandle < 0 Then Exit Sub

      ' mi_riga is captured before the delete so the business object and the MOVUSAT cleanup can
      ' still identify the removed VAT row.
      lRigacancella = NTSCInt(grvIva.NTSGetCurrentDataRow("mi_riga"))
      If Not grvIva.NTSDeleteRigaCorrente(dcIva, False, Nothing) Then Exit Sub


      oClePrin.grvIvaCancellaRiga(lRigacancella)
      ' Unless strMargine is "N", MOVUSAT rows tied to this registration's date, number and VAT
      ' row go with it. For example, registration 15 with VAT row 3 removes every MOVUSAT row with
      ' mu_numregr = 15 and mu_rigaregr = 3.
      If oClePrin.strMargine <> "N" Then
        rowsCancellaR = dsPrin.Tables("MOVUSAT").Select("mu_datregr = " + CDataSQL(edDatreg.Text) + " AND mu_numregr = " + edNumreg.Text + " AND mu_rigaregr = " + lRigacancella.ToString)
        For i = 0 To rowsCancellaR.Length - 1
          ' Delete only marks the rows; the AcceptChanges that follows removes them from the
          ' table.
          rowsCancellaR(i).Delete()
        Next
      End If
      dsPrin.AcceptChanges()
      ' The VAT register fields unlock only when the last VAT row is gone, and lock again while
      ' any VAT row remains.
      If dsPrin.Tables("MOVIVA").Rows.Count = 0 Then
        If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length = 0 Then
          Me.grvContr.NTSAllowInsert = True
          Me.edCausale.Enabled = True
        Else
          Me.edCausale.Enabled = False
        End If
        Me.edRegiva1.Enabled = True
        Me.edRegiva2.Enabled = True
      Else
        Me.edRegiva1.Enabled = False
        Me.edRegiva2.Enabled = False
      End If
      AggiungiRigheIvaGriControp()
      dsPrin.AcceptChanges()
      'lancio totale Darave
      TotDarave(False)
      ' Focus goes back to the counterpart grid, so the next delete click acts on that grid and
      ' not on the VAT grid.
      grContr.Focus()
      dsPrin.AcceptChanges()
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region

#End Region

#Region "Men Registraz. Azioni"

#Region "Item Azione"
  '---------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbIntegr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbIntegr.ItemClick
    Try
      'Registrazione integrativa
      If tlbIntegr.Down Then
        oClePrin.strPnint = "S"
      Else
        oClePrin.strPnint = "N"
      End If
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '-----------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbNavigazione_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNavigazione.ItemClick
    Dim stringaPassaggioParamNavig As String = "", rrRowprinot As DataRow = Nothing
    Try

      'apre la ricerca documenti: valorizzare i parametri
      If nNavigdoc = 1 Then
        ' Fields are padded to fixed widths: the date is space-padded to 10, and the registration
        ' number is zero-padded to 9, so "42" becomes "000000042". The year is zero-padded to 4.
        stringaPassaggioParamNavig = "APRI; ;0000; ;" + "000000000;000000000;" + _
                                     Me.edDatreg.Text.PadLeft(10) + ";" + _
                                     Me.edNumreg.Text.PadLeft(9, "0") + ";" + _
                                      "0001;" + Me.edAnnpar.Text.PadLeft(4, "0") + ";" + _
                                     Me.edAlfpar.Text + ";" + _
                                     (NTSCInt(Me.edNumpar.Text).ToString.PadLeft(9, "0") + ";" + _
                                      "0000;5")
      Else
        ' This branch depends on a focused counterpart row; without one, reading its fields throws
        ' and GestError reports it.
        rrRowprinot = grvContr.NTSGetCurrentDataRow
        stringaPassaggioParamNavig = "APRI; ;0000; ;" + "000000000;000000000;" + _
                                     Me.edDatreg.Text.PadLeft(10) + ";" + _
                                     Me.edNumreg.Text.PadLeft(9, "0") + ";" + _
                                     rrRowprinot.Item("pn_riga").ToString.PadLeft(4, "0") + ";" + _
                                     rrRowprinot.Item("pn_annpar").ToString.PadLeft(4, "0") + ";" + _
                                     rrRowprinot.Item("pn_alfpar").ToString + ";" + _
                                     (rrRowprinot.Item("pn_numpar").ToString.PadLeft(9, "0") + ";" + _
                                      "0000;5")

      End If
      ' The string built above is the only payload passed to the document-navigation child.
      Me.oMenu.RunChild("BS__FLDO", "CLS__FLDO", Me.oApp.Tr(Me, 128154847220982619, "Navigazione Documentale"), _
                       DittaCorrente, "", "", Nothing, stringaPassaggioParamNavig, True, True)
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
#End Region

#Region "Men Archivi "
  '--------------------------------------------------------------------------------
  Public Overridable Sub tlbCambioDitta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCambioDitta.ItemClick
    Try
      ' LeggiDatiDitta does all the work for a company change; this handler adds only error
      ' handling.
      LeggiDatiDitta()
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '--------------------------------------------------------------------------------
  Public Overridable Sub tlbDatiDitta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDatiDitta.ItemClick
    Dim bRitorno As String
    Try
      ' Opens the company-data form as a child for the current company, with no parameter string.
      oMenu.RunChild("SytaVan", "FRMCGDSDI", "", DittaCorrente, "", "BNCGDSDI", Nothing, "", True, True)
    Catch ex As Exception
      bRitorno = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '---------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbLiqui_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbLiqui.ItemClick
    Dim stringaPerParamAnno As String = ""
    Try
      ' The child receives "company;year;month". With no registration date it uses the current
      ' year and month 1; otherwise it uses the date's year and month, so a registration in March
      ' sends month 3.
      If edDatreg.Text.Trim = "" Then
        stringaPerParamAnno = DittaCorrente + ";" + Date.Now.Year.ToString + ";1"
      Else
        stringaPerParamAnno = DittaCorrente + ";" + NTSCDate(edDatreg.Text).Year.ToString + ";" + NTSCDate(edDatreg.Text).Month.ToString
      End If
      oMenu.RunChild("BSCGLIQI", "CLSCGLIQI", oApp.Tr(Me, 128154847057714954, "Liquidazione IVA"), DittaCorrente, "", "", Nothing, stringaPerParamAnno, True, True)
    Catch ex As Exception
      Dim strRet As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region

#Region "Men zooms "
  '---------------------------------------------------------------------------------
  Public Overridable Sub tlbZoomStanziamenti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoomStanziamenti.ItemClick
    Dim oClePatb As New CLE__PATB
    Dim strEscomp As String
    Dim rowPrinot As DataRow, rowPrinotAval As DataRow, row_unico As DataRow
    Try
      ' The zoom needs oClePrin, a focused counterpart grid and a real focused row; if any is
      ' missing it exits without a message.
      If oClePrin Is Nothing Then Exit Sub
      If Me.grContr.Focused = False Then Exit Sub
      If (grvContr.FocusedRowHandle < 0) Then Exit Sub

      ' The focused row must already carry an account, because that account is passed to the zoom
      ' as lContoCF.
      If NTSCInt(grvContr.NTSGetCurrentDataRow("pn_conto").ToString) = 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128074778582955058, "Indicare il Conto prima di passare allo zoom Stanziamenti"))
        Exit Sub
      End If
      oClePatb.lContoCF = NTSCInt(grvContr.NTSGetCurrentDataRow("pn_conto").ToString)
      strIn = ""
      ' The financial year comes from the combo: "C" reads tb_escomp and "P" reads tb_escompp from
      ' the first company row, and "A" reads the free field edEsaltro. Any other value leaves
      ' nEscomp unset.
      strEscomp = cbEscomp.SelectedValue
      If strEscomp = "C" Then
        oClePatb.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escomp"))
      ElseIf strEscomp = "P" Then
        oClePatb.nEscomp = NTSCInt(dttDitta.Rows(0)("tb_escompp"))
      ElseIf strEscomp = "A" Then
        oClePatb.nEscomp = NTSCInt(Me.edEsaltro.Text)
      End If

      ' The partita fields and amounts are cleared before the zoom so the test after it can tell
      ' whether the zoom returned a selection.
      oClePatb.lNumpar = 0
      oClePatb.strAlfpar = ""
      oClePatb.nAnnpar = 0
      oClePatb.dImporto = 0
      oClePatb.dImportoval = 0
      oClePatb.strDatreg = ""
      oClePatb.lNumreg = 0
      oClePatb.nValuta = NTSCInt(grvContr.NTSGetCurrentDataRow("pn_codvalu").ToString)
      oClePatb.strIntegr = oClePrin.strPnint
      oClePatb.bStanziamenti = True
      ZoomStrIn("ZOOMPARTITARI", DittaCorrente, oClePatb)
      ' If number, year, letter and amount all still hold their cleared values, nothing was chosen
      ' and the row is left unchanged.
      If oClePatb.lNumpar = 0 And oClePatb.nAnnpar = 0 And oClePatb.strAlfpar = "" And oClePatb.dImporto = 0 Then
        Exit Sub
      End If
      ' A partita in a foreign currency can be linked only when the registration has currency
      ' enabled through tlbValuta.
      If oClePatb.nValuta <> 0 And Not Me.tlbValuta.Down Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128074782183892895, "Impossibile selezionare lo stanziamento: la partita selezionata ha un codice valuta diverso da 0 mentre la registrazione corrente non è abilitata per accettare informazioni in valuta"))
        Exit Sub
      End If
      ' The zoom's currency, exchange rate, account and partita are copied into the focused row
      ' before its due dates are added with AggiungiScad.
      row_unico = grvContr.NTSGetCurrentDataRow
      row_unico("pn_codvalu") = oClePatb.nValuta
      row_unico("pn_cambio") = oClePatb.dCambio
      row_unico("pn_conto") = oClePatb.lContoCF
      row_unico("pn_numpar") = oClePatb.lNumpar
      row_unico("pn_annpar") = oClePatb.nAnnpar
      row_unico("pn_alfpar") = oClePatb.strAlfpar
      oClePrin.AggiungiScad(NTSCInt(row_unico.Item("pn_conto")), _
                            NTSCInt(row_unico.Item("pn_annpar")), _
                            row_unico.Item("pn_alfpar").ToString, _
                            NTSCInt(row_unico.Item("pn_numpar")))
      row_unico = Nothing
      ' A negative amount goes into DARE as a positive value: -100 gives pn_dare 100, pn_avere 0
      ' and pn_darave "D". Zero or positive amounts go to AVERE. The amount is written only when
      ' the target column is still 0, so an amount already entered is kept.
      If oClePatb.dImporto < 0 Then
        ' If the target column is disabled, the partita stays copied into the row but no amount is
        ' set, and an error is shown.
        If pn_dare.Enabled Then
          rowPrinotAval = grvContr.NTSGetCurrentDataRow
          If NTSCDec(rowPrinotAval("pn_dare")) = 0 Then
            rowPrinotAval("pn_dare") = oClePatb.dImporto * -1
            rowPrinotAval("pn_avere") = 0
            rowPrinotAval("pn_dareval") = oClePatb.dImportoval * -1
            rowPrinotAval("pn_avereval") = 0
            rowPrinotAval("xx_importoda") = oClePatb.dImporto * -1
            rowPrinotAval("xx_impvalda") = oClePatb.dImportoval * -1
            rowPrinotAval("pn_darave") = "D"
          End If
          oClePrin.AggiungiScad(NTSCInt(rowPrinotAval.Item("pn_conto")), _
                                NTSCInt(rowPrinotAval.Item("pn_annpar")), _
                                rowPrinotAval.Item("pn_alfpar").ToString, _
                                NTSCInt(rowPrinotAval.Item("pn_numpar")))
          rowPrinotAval = Nothing
        Else
          oApp.MsgBoxErr(oApp.Tr(Me, 128074704401158413, "Non è stato possibile collegare la partita/scadenza in quanto l'importo dovrebbe essere indicato nella colonna DARE BLOCCATA"))
          Exit Sub
        End If
      Else
        If pn_avere.Enabled Then
          rowPrinot = grvContr.NTSGetCurrentDataRow
          If NTSCDec(rowPrinot("pn_avere")) = 0 Then
            rowPrinot("pn_dare") = 0
            rowPrinot("pn_avere") = oClePatb.dImporto
            rowPrinot("pn_dareval") = 0
            rowPrinot("pn_avereval") = oClePatb.dImportoval
            rowPrinot("xx_importoda") = oClePatb.dImporto
            rowPrinot("xx_impvalda") = oClePatb.dImportoval
            rowPrinot("pn_darave") = "A"
          End If
          rowPrinot = Nothing
        Else
          oApp.MsgBoxErr(oApp.Tr(Me, 128074704893639501, "Non è stato possibile collegare la partita/scadenza in quanto l'importo dovrebbe essere indicato nella colonna AVERE BLOCCATA"))
          Exit Sub
        End If
      End If
    Catch ex As Exception
      Dim bRitorno As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  '---------------------------------------------------------------------------------------------------
  Public Overridable Sub tlbSelezScad_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelezScad.ItemClick
    Try
      ' The two scadenza-selection items share SelScad and differ only in the first argument,
      ' which the distinta variant passes as True.
      SelScad(False, False, False, False)
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
  Public Overridable Sub tlbSelezScadDist_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelezScadDist.ItemClick
    Try
      SelScad(True, False, False, False)
    Catch ex As Exception
      Dim bRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region

#End Region

#Region "Selezione toolbar generalizzata"

#End Region

#End Region

End Class
