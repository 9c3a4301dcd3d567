' Saves the registration held in oClePrin and dsPrin, and handles three buttons on the same form
' that edit that data before a save. Salva runs a chain of checks and optional prompts, asks the
' user to confirm, hands the write to oClePrin.Salva, resets the form with SetStato(0), and may
' then open a new record. The notes button (cmdDescr) and the FRMCGDICH button (cmdDich) both set
' oClePrin.PrinIsChanged. Salva reads that flag to decide whether there is anything to write. The
' scorporo button rewrites amounts in the focused row of the grvIva grid, using the MI_* columns
' declared here.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__MENU

Partial Public Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

#Region " Dichiarazioni "

    ''' <summary>
    ''' Columns of grvIva that cmdScorporo_Click reads and writes by reference. MI_CODIVA supplies
    ''' the code passed to Scorporo, and the other four receive computed amounts.
    ''' </summary>
    Public WithEvents MI_CODIVA As NTSGridColumn
    Public WithEvents MI_IMPORTO As NTSGridColumn
    Public WithEvents MI_IMPVAL As NTSGridColumn
    Public WithEvents MI_IMPONIB As NTSGridColumn
    Public WithEvents MI_IMPONIBVAL As NTSGridColumn

#End Region

#Region " Overrides Form "
    ''' <summary>
    ''' Returns True when there is nothing to save or the save succeeds, and False when a check
    ''' fails or the user declines. If an exception is raised, the Catch logs it through GestError
    ''' and, having no Return, the function yields the default False.
    ''' </summary>
    Public Overridable Function Salva() As Boolean
        ' Captured before saving because a successful save resets the state. Only this copy tells
        ' the post-save code whether a new record was just stored.
        Dim bNuovoOld As Boolean = oClePrin.bNew
        Dim nRis As DialogResult
        ' The update mode is passed to both TestPresalva and oClePrin.Salva. It stays "U" for an
        ' existing record and is switched to "N" below for a new one.
        Dim strAggiornamento As String = "U"
        Dim nAnnoPrec As Integer = 0
        Dim strErrore As String

        Try
            ' If no record is new or open, there is nothing to persist, so the method reports
            ' success without doing anything.
            If Not oClePrin.bNew And Not oClePrin.bOpen Then
                Return True
            End If

            If Not OperazioneConsentita() Then
                Return False
            End If

            ' Pending edits in the last control are validated and the contra grid is moved to
            ' pn_conto before AcceptChanges commits the dataset's current values.
            ValidaLastControl()
            Me.grvContr.FocusedColumn = pn_conto
            dsPrin.AcceptChanges()

            If oClePrin.bNew Then
                If tlbRiproponiCausaleNewReg.Checked Then nCausalePrecReg = NTSCInt(edCausale.Text)
                strAggiornamento = "N"
            End If

            If oClePrin.PrinIsChanged Then
                ' A changed record with causale 0 cannot be saved, so the method returns False
                ' silently. The lines below also read dttTabcauc.Rows(0), so they need the causale
                ' row to be loaded.
                If NTSCInt(edCausale.Text) = 0 Then Return False
                ' Each flag prompt appears only when the causale flag is "S" and the matching
                ' Old/current flag is still False. Answering No skips that management step but
                ' continues the save.
                If oClePrin.dttTabcauc.Rows(0).Item("tb_flcesp").ToString = "S" And bCespitiOld = False Then
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127997759491725299, "La causale inserita prevede una gestione dei cespiti." + ControlChars.CrLf + "Entrare nella gestione prima di passare all'aggiornamento?")) = DialogResult.Yes Then
                        Me.tlbCespiti_ItemClick(Me, Nothing)
                    End If
                End If

                If oClePrin.dttTabcauc.Rows(0).Item("tb_flriten").ToString = "S" And bRitenuteOld = False And Not oClePrin.bRitenute Then
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127997759469069629, "La causale inserita prevede una gestione delle ritenute." + ControlChars.CrLf + "Entrare nella gestione prima di passare all'aggiornamento?")) = DialogResult.Yes Then
                        Me.tlbRitenute_ItemClick(Me, Nothing)
                    End If
                End If

                ' The ElseIf prompt is reached only when tb_flintra is not "S". It then needs all
                ' of the following: bTestIntra is set, the record is new, it is an IVA
                ' registration, intrastat has not been handled yet, the counterpart type is "I",
                ' or is "R" with account type "C", and the company's module mask from
                ' ModuliDittaDitt has the 262144 bit set.
                If oClePrin.dttTabcauc.Rows(0).Item("tb_flintra").ToString = "S" And bIntrastat = False Then
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128744393493944000, "La causale inserita prevede una gestione degli intrastat." + ControlChars.CrLf + "Entrare nella gestione prima di passare all'aggiornamento?")) = DialogResult.Yes Then
                        Me.tlbIntrastat_ItemClick(Me, Nothing)
                    End If
                ElseIf bTestIntra And oClePrin.bNew And oClePrin.bRegistrazIva And Not bIntrastat And ((oClePrin.strTipsogContoCf = "I") Or (oClePrin.strTipsogContoCf = "R" And Me.oClePrin.strTipoContoCf = "C")) And CBool(oMenu.ModuliDittaDitt(DittaCorrente) And 262144) Then
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127997759445320237, "La causale inserita prevede una gestione degli intrastat." & vbCrLf & "Entrare nella gestione prima di passare all'aggiornamento?")) = DialogResult.Yes Then
                        Me.tlbIntrastat_ItemClick(Me, Nothing)
                    End If
                End If

                ' Totals are recalculated before TestPresalva, so the pre-save checks see the
                ' current debit and credit values.
                Call Me.TotDarave(False)

                If Not oClePrin.TestPresalva(strAggiornamento) Then Return False

                If Not GctlControllaOutNotEqual() Then Return False

                If oClePrin.bNew Then nCausalePrecReg = NTSCInt(edCausale.Text)

                nRis = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127982931536093750, "Confermi la registrazione?"))

                If nRis = DialogResult.No Then Return False

                If nRis = DialogResult.Yes Then
                    oClePrin.bNonValidare = True
                    If Not oClePrin.Salva(strAggiornamento) Then
                        oClePrin.bNonValidare = False
                        Return False
                    End If
                    Call SetStato(0)
                End If
            Else
                ' An unchanged record writes nothing, but the form is still reset to state 0 and
                ' the method reports success.
                Call SetStato(0)
            End If

            oClePrin.bNonValidare = False
            Call SetStato(0)

            Me.CaricaGrigliaFiltriApertura()

            ' After saving a new record, the form can open another one. With re-propose checked
            ' and a stored causale, it follows the path matching how the record was started: from
            ' a due date (tlbNuovoScad) or a plain new record. Otherwise it opens a new record
            ' only when nDopoSalvaProponiNuovo is non-zero and the record did not come from a due
            ' date.
            If bNuovoOld Then
                If nCausalePrecReg <> 0 And Me.tlbRiproponiCausaleNewReg.Checked Then
                    If bNuovoDaScad Then
                        Me.tlbNuovoScad_ItemClick(Me.tlbNuovoScad, Nothing)
                    Else
                        Me.tlbNuovo_ItemClick(Me, Nothing)
                        edCausale.Text = nCausalePrecReg.ToString
                        ' Simulates a Tab keystroke after filling the causale, so focus leaves the
                        ' field as if the user had typed the value.
                        Call NTSSendKeys.SendWait(0, "{TAB}")
                    End If
                ElseIf nDopoSalvaProponiNuovo <> 0 Then
                    If Not bNuovoDaScad Then
                        Me.tlbNuovo_ItemClick(Me, Nothing)
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            oClePrin.bNonValidare = False
            strErrore = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Edits the eight note lines kept in the single row of the PNNOTE table. The row is created on
    ''' demand and removed again when every line is blank.
    ''' </summary>
    Public Overridable Sub cmdDescr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDescr.Click
        Dim f As FRMCGPNNO = Nothing
        Dim strErrore As String
        Dim dr As DataRow
        Try
            If dsPrin.Tables("PNNOTE").Rows.Count = 0 Then
                ' The new row gets the company, the registration date and number from the form,
                ' plus eight empty notes. AcceptChanges then marks the row Unchanged.
                dsPrin.Tables("PNNOTE").Rows.Add(dsPrin.Tables("PNNOTE").NewRow)
                dr = dsPrin.Tables("PNNOTE").Rows(0)
                dr.Item("codditt") = DittaCorrente
                dr.Item("py_datreg") = NTSCDate(edDatreg.Text)
                dr.Item("py_numreg") = NTSCInt(edNumreg.Text)
                dr.Item("py_note_1") = ""
                dr.Item("py_note_2") = ""
                dr.Item("py_note_3") = ""
                dr.Item("py_note_4") = ""
                dr.Item("py_note_5") = ""
                dr.Item("py_note_6") = ""
                dr.Item("py_note_7") = ""
                dr.Item("py_note_8") = ""
                dr = Nothing
                dsPrin.Tables("PNNOTE").AcceptChanges()
            End If

            f = DirectCast(NTSNewFormModal("FRMCGPNNO"), FRMCGPNNO)

            f.Init(oMenu, Nothing, DittaCorrente, Nothing)
            f.edDescr1.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_1").ToString)
            f.edDescr2.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_2").ToString)
            f.edDescr3.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_3").ToString)
            f.edDescr4.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_4").ToString)
            f.edDescr5.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_5").ToString)
            f.edDescr6.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_6").ToString)
            f.edDescr7.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_7").ToString)
            f.edDescr8.Text = NTSCStr(dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_8").ToString)
            f.ShowDialog()

            ' The edited lines are copied back only when the dialog reports bOk. On cancel, the
            ' row keeps its previous values.
            If f.bOk Then
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_1") = f.edDescr1.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_2") = f.edDescr2.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_3") = f.edDescr3.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_4") = f.edDescr4.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_5") = f.edDescr5.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_6") = f.edDescr6.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_7") = f.edDescr7.Text
                dsPrin.Tables("PNNOTE").Rows(0).Item("py_note_8") = f.edDescr8.Text
                dsPrin.Tables("PNNOTE").AcceptChanges()
            End If

            With dsPrin.Tables("PNNOTE").Rows(0)
                ' When all eight lines are blank after trimming, Delete followed by AcceptChanges
                ' removes the row from the table. Rows.Count returns to 0, so the next click
                ' rebuilds it from scratch.
                If .Item("py_note_1").ToString.Trim = "" And .Item("py_note_2").ToString.Trim = "" And .Item("py_note_3").ToString.Trim = "" And .Item("py_note_4").ToString.Trim = "" _
                    And .Item("py_note_5").ToString.Trim = "" And .Item("py_note_6").ToString.Trim = "" And .Item("py_note_7").ToString.Trim = "" And .Item("py_note_8").ToString.Trim = "" Then
                    dsPrin.Tables("PNNOTE").Rows(0).Delete()
                    dsPrin.Tables("PNNOTE").AcceptChanges()
                End If
            End With

            ' Set whether or not the dialog was confirmed, so the next Salva takes the
            ' confirm-and-save path.
            oClePrin.PrinIsChanged = True

        Catch ex As Exception
            strErrore = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not f Is Nothing Then
                f.Dispose()
            End If
            f = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Opens FRMCGDICH with the entity, the current year and number held in oClePrin, the account,
    ''' the registration date and the whole dsPrin dataset.
    ''' </summary>
    Public Overridable Sub cmdDich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDich.Click
        Dim f As FRMCGDICH = Nothing
        Dim strErrore As String
        Try
            f = DirectCast(NTSNewFormModal("FRMCGDICH"), FRMCGDICH)

            f.Init(oMenu, Nothing, DittaCorrente, Nothing)
            f.InitEntity(oClePrin)
            f.nAnnoDic = oClePrin.nAnnDic
            f.lNumeroDic = oClePrin.lNumDic
            f.nConto = NTSCInt(edConto.Text)
            f.strDatreg = NTSCStr(edDatreg.Text)
            f.ds = dsPrin
            f.ShowDialog()

            If f.bOk Then
                ' The record is marked changed only when the dialog returned a different year or
                ' number. Confirming the same pair leaves PrinIsChanged untouched.
                If f.nAnnoDic <> oClePrin.nAnnDic Or f.lNumeroDic <> oClePrin.lNumDic Then
                    oClePrin.nAnnDic = f.nAnnoDic
                    oClePrin.lNumDic = f.lNumeroDic
                    oClePrin.PrinIsChanged = True
                End If
            End If

        Catch ex As Exception
            strErrore = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not f Is Nothing Then
                f.Dispose()
            End If
            f = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Runs Scorporo on the focused row of the IVA grid. It does nothing unless this is an IVA
    ''' registration, the grid is visible and has rows, it was the last control focused, and the row
    ''' has a non-zero MI_CODIVA.
    ''' </summary>
    Public Overridable Sub cmdScorporo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScorporo.Click
        Dim decTemp As Decimal = 0.0
        Dim decImpDefLoc As Decimal = 0.0
        Dim decImpParziale As Decimal = 0.0
        Dim decCambio As Decimal = 0.0
        Dim bCambioNonTr As Boolean = False
        Dim strErrore As String

        Try
            If Not oClePrin.bRegistrazIva Then Exit Sub

            If Not grIva.Visible Then Exit Sub

            If dsPrin.Tables("MOVIVA").Rows.Count = 0 Then Exit Sub

            If Not NTSLastControlFocussed.Equals(grIva) Then Exit Sub

            If NTSCInt(grvIva.GetRowCellValue(grvIva.FocusedRowHandle, MI_CODIVA)) = 0 Then Exit Sub

            ' In the local-currency case, the input is always MI_IMPONIB, even when the cursor
            ' sits on MI_IMPORTO or MI_CODIVA. The first output, decImpParziale, goes to
            ' MI_IMPONIB, and the second, decImpDefLoc, goes to MI_IMPORTO, rounded to
            ' oApp.NDecImporti decimals.
            If grvIva.FocusedColumn.Equals(MI_IMPONIB) Or grvIva.FocusedColumn.Equals(MI_IMPORTO) Or grvIva.FocusedColumn.Equals(MI_CODIVA) Then
                decTemp = NTSCDec(grvIva.GetRowCellValue(grvIva.FocusedRowHandle, MI_IMPONIB))

                oClePrin.Scorporo(decTemp, NTSCInt(grvIva.GetRowCellValue(grvIva.FocusedRowHandle, MI_CODIVA)), decImpParziale, decImpDefLoc, oApp.NDecImporti)
                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPONIB, decImpParziale)
                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPORTO, decImpDefLoc)
            End If

            ' In the foreign-currency case, the split uses the decimals of the currency in
            ' edValuta and fills MI_IMPONIBVAL and MI_IMPVAL. Each of the two results is then
            ' converted with ConvImpValuta at the registration date and written to MI_IMPONIB and
            ' MI_IMPORTO.
            If grvIva.FocusedColumn.Equals(MI_IMPONIBVAL) Then
                decTemp = NTSCDec(grvIva.GetRowCellValue(grvIva.FocusedRowHandle, MI_IMPONIBVAL))

                oClePrin.Scorporo(decTemp, NTSCInt(grvIva.GetRowCellValue(grvIva.FocusedRowHandle, MI_CODIVA)), decImpParziale, decImpDefLoc, oClePrin.TrovaNdec(NTSCInt(edValuta.Text)))
                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPONIBVAL, decImpParziale)
                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPVAL, decImpDefLoc)

                decTemp = oClePrin.ConvImpValuta(decImpParziale, NTSCInt(edValuta.Text), NTSCDate(edDatreg.Text), decCambio, bCambioNonTr)

                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPONIB, decTemp)

                decTemp = oClePrin.ConvImpValuta(decImpDefLoc, NTSCInt(edValuta.Text), NTSCDate(edDatreg.Text), decCambio, bCambioNonTr)

                grvIva.SetRowCellValue(grvIva.FocusedRowHandle, MI_IMPORTO, decTemp)
            End If

            grIva.Focus()
        Catch ex As Exception
            strErrore = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

End Class
