Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP


Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    '

    Public WithEvents xx_desciva As SytaVan.NTSGridColumn


    Public Overridable Sub edDtcomIva_Validated(sender As System.Object, e As System.EventArgs) Handles edDtcomIva.Validated

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            'Se l'anno della data IVA e' fuori range rispetto alla data registrazione viene riportata alla data registrazione

            If NTSCDate(edDtcomIva.Text).Year < NTSCDate(edDatreg.Text).Year - 1 Or NTSCDate(edDtcomIva.Text).Year > NTSCDate(edDatreg.Text).Year + 1 Then

                'Data di competenza IVA non coerente
                oApp.MsgBoxInfo(oApp.Tr(Me, 129114979354589844, "Attenzione! L'anno della data di competenza IVA non deve essere inferiore all'anno della registrazione meno 1 o superiore all'anno della registrazione piu' 1"))

                ' The date is reset to the posting date, stored and flagged as changed. The exit
                ' then skips the settlement check below for the reset value.
                edDtcomIva.Text = edDatreg.Text
                oClePrin.strDtcomiva = edDtcomIva.Text
                oClePrin.PrinIsChanged = True
                Exit Sub
            End If

            ' Row 0 of dttDitta must exist. Being on or before either settlement date only warns.
            ' The date is still stored below.
            If NTSCDate(edDtcomIva.Text) <= NTSCDate(dttDitta.Rows(0).Item("tb_dtulliq")) Or NTSCDate(edDtcomIva.Text) <= NTSCDate(dttDitta.Rows(0).Item("tb_dtulliqtri")) Then

                'Data di competenza IVA anteriore all'ultima liquidazione eseguita in definitivo
                oApp.MsgBoxInfo(oApp.Tr(Me, 127990048026250000, "Attenzione! Data competenza IVA anteriore all'ultima liquidazione eseguita in definitivo"))

            End If

            oClePrin.strDtcomiva = edDtcomIva.Text
            oClePrin.PrinIsChanged = True


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' This runs after edDtcomIva_Validated. It spreads the header VAT competence date to every VAT
    ''' row.
    ''' </summary>
    Public Overridable Sub edDtcomIva_ValidatedAndChanged(sender As System.Object, e As System.EventArgs) Handles edDtcomIva.ValidatedAndChanged

        Dim nRiga As Integer

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            ' The text goes into mi_dtcomiva of every MOVIVA row, so all VAT rows share the header
            ' date. With no rows, nothing happens.
            For nRiga = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1

                dsPrin.Tables("MOVIVA").Rows(nRiga).Item("mi_dtcomiva") = edDtcomIva.Text


            Next


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' This applies the same plus-or-minus-one-year rule as the VAT date, but to the plafond
    ''' competence date.
    ''' </summary>
    Public Overridable Sub edDtcomPlaf_Validated(sender As System.Object, e As System.EventArgs) Handles edDtcomPlaf.Validated

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            'Se l'anno della data Plafond e' fuori range rispetto alla data registrazione viene riportata alla data registrazione

            If NTSCDate(edDtcomPlaf.Text).Year < NTSCDate(edDatreg.Text).Year - 1 Or NTSCDate(edDtcomPlaf.Text).Year > NTSCDate(edDatreg.Text).Year + 1 Then

                'Data di competenza FP non coerente
                oApp.MsgBoxInfo(oApp.Tr(Me, 129114980026826172, "Attenzione! L'anno della data di competenza Plafond non deve essere inferiore all'anno della registrazione meno 1 o superiore all'anno della registrazione piu' 1"))

                edDtcomPlaf.Text = edDatreg.Text
                oClePrin.strDtcomplaf = edDtcomPlaf.Text
                oClePrin.PrinIsChanged = True

                Exit Sub
            End If

            ' Only the last definitive plafond print date is checked here. Being on or before it
            ' only warns, and the date is still stored.
            If NTSCDate(edDtcomPlaf.Text) <= NTSCDate(dttDitta.Rows(0).Item("tb_dtulplaf")) Then

                'Data di competenza FP anteriore all'ultima stampa Plafond eseguita in definitivo
                oApp.MsgBoxInfo(oApp.Tr(Me, 127990049224375000, "Attenzione! Data competenza Plafond anteriore all'ultima all'ultima stampa plafond eseguita in definitivo"))

            End If

            oClePrin.strDtcomplaf = edDtcomPlaf.Text
            oClePrin.PrinIsChanged = True


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub edDtcomPlaf_ValidatedAndChanged(sender As System.Object, e As System.EventArgs) Handles edDtcomPlaf.ValidatedAndChanged

        Dim nRiga As Integer

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If


            ' Every MOVIVA row gets the header plafond date. With no rows, nothing happens.
            For nRiga = 0 To dsPrin.Tables("MOVIVA").Rows.Count - 1

                dsPrin.Tables("MOVIVA").Rows(nRiga).Item("mi_dtcomplaf") = edDtcomPlaf.Text

            Next

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub edCodCcos_Validated(sender As System.Object, e As System.EventArgs) Handles edCodCcos.Validated

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            ' The cost centre is stored as an integer with no table lookup, unlike the payment and
            ' bank codes.
            oClePrin.nCodCcos = CLN__STD.NTSCInt(edCodCcos.Text)


            oClePrin.PrinIsChanged = True


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try


    End Sub

    ''' <summary>
    ''' Only bNonValidare is checked, so this also runs while bInApri is set.
    ''' </summary>
    Public Overridable Sub edCodpaga_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCodpaga.Validated

        Dim strDescr As String = ""

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            ' Zero means no payment code. The description is cleared and no lookup is done.
            If CLN__STD.NTSCInt(edCodpaga.Text) = 0 Then
                Me.lbCodpaga.Text = ""
                Exit Sub
            End If

            ' The code is passed in its integer form, so the lookup sees the converted number
            ' rather than the raw text.
            If oMenu.ValCodiceDb(CLN__STD.NTSCInt(edCodpaga.Text).ToString, DittaCorrente, "TABPAGA", "N", strDescr, Nothing, "", "", "") Then
                Me.lbCodpaga.Text = strDescr
            Else
                'Codice pagamento non corretto
                oApp.MsgBoxErr(oApp.Tr(Me, 129114935865927735, "Codice pagamento non corretto"))
                ' An unknown code restores the value held before editing. The code is not copied
                ' to oClePrin here and PrinIsChanged is not set.
                edCodpaga.Text = edCodpaga.NTSOldValue
                Me.lbCodpaga.Text = ""
            End If

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub edCodbanc_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCodbanc.Validated

        Dim strDescr As String = ""

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            ' Zero means no bank code. The description is cleared and no lookup is done.
            If CLN__STD.NTSCInt(edCodbanc.Text) = 0 Then
                Me.lbCodbanc.Text = ""
                Exit Sub
            End If

            If oMenu.ValCodiceDb(CLN__STD.NTSCInt(edCodbanc.Text).ToString, DittaCorrente, "TABBANC", "N", strDescr, Nothing, "", "", "") Then
                Me.lbCodbanc.Text = strDescr
            Else
                'Codice nostra banca non corretto
                oApp.MsgBoxErr(oApp.Tr(Me, 129114937007197266, "Codice nostra banca non corretto"))
                ' An unknown bank code restores the previous value and clears the description.
                edCodbanc.Text = edCodbanc.NTSOldValue
                Me.lbCodbanc.Text = ""
            End If

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub grIva_Enter(sender As Object, e As System.EventArgs) Handles grIva.Enter

        'Codice IVA di default
        Dim lCodiva As Integer = 0

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            GctlSetVisEnab(Me.cmdScorporo, True)

            ' Under the margin scheme the amount columns stay visible but read-only. Otherwise
            ' they are hidden.
            If oClePrin.strMargine <> "N" Then
                Me.MI_IMPORTO.Enabled = False '12/03/2012
                Me.MI_IMPVAL.Enabled = False '12/03/2012

            Else
                GctlSetVisEnab(Me.MI_IMPORTO, False) '12/03/2012
                GctlSetVisEnab(Me.MI_IMPVAL, False) '21/05/2015
            End If


            ' On the new-row line, focus goes to the first entry column in visible order: the VAT
            ' code, the currency taxable amount if visible, or else the taxable amount.
            If Convert.ToString(Me.grvIva.GetFocusedRowCellValue(MI_CODIVA)) = "" And Me.grvIva.FocusedRowHandle < 0 Then

                'Imposta la colonna su cui posizionarsi in inserimento
                Me.grvIva.LeftCoord = 0
                If Me.MI_CODIVA.VisibleIndex < Me.MI_IMPONIB.VisibleIndex Then
                    Me.grvIva.FocusedColumn = Me.MI_CODIVA
                ElseIf Me.MI_IMPONIBVAL.VisibleIndex < Me.MI_IMPONIB.VisibleIndex And Me.MI_IMPONIBVAL.Visible Then
                    Me.grvIva.FocusedColumn = Me.MI_IMPONIBVAL
                Else
                    Me.grvIva.FocusedColumn = Me.MI_IMPONIB
                End If

            End If

            'Abilita/Disabilita tasti barra e menu
            GctlSetVisEnab(Me.tlbRecordCancellaContr, False)
            Me.tlbRecordRipristinaContr.Enabled = False


            'Controllo IVA di cassa se la griglia iva e' vuota
            If dsPrin.Tables("MOVIVA").Rows.Count = 0 Then
                oClePrin.CheckIvaDiCassa()
            End If

            ' The default VAT code is offered only on the first entry into the grid, only while
            ' the grid is empty and allows inserts, and only if GetCodivaCF returns a non-zero
            ' code.
            If dsPrin.Tables("MOVIVA").Rows.Count = 0 And Me.grvIva.NTSAllowInsert = True And bFirstGriIvaEnter = True Then

                lCodiva = oClePrin.GetCodivaCF

                If lCodiva <> 0 Then

                    ' The table was empty, so the added row is at index 0.
                    dsPrin.Tables("MOVIVA").Rows.Add(dsPrin.Tables("MOVIVA").NewRow())
                    dsPrin.Tables("MOVIVA").Rows(0).Item("mi_codiva") = lCodiva

                End If

            End If

            ' This is cleared even when no default row was added, so the default is never offered
            ' again while the flag stays False.
            bFirstGriIvaEnter = False

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one has no Nothing guard on oClePrin. A Nothing value is
    ''' caught and sent to GestError.
    ''' </summary>
    Public Overridable Sub grIva_Leave(sender As Object, e As System.EventArgs) Handles grIva.Leave

        Try

            'Non ci interessano piu
            Me.cmdScorporo.Visible = False

            ' Totals are computed before the counter-entry rows are rebuilt from the VAT rows.
            ' Withholdings and professional fees run after that.
            oClePrin.CalcolaTotGriIVA(dsPrin)

            'Ricarica la griglia delle contropartite
            AggiungiRigheIvaGriControp()

            If Not oClePrin.bNonValidare Then
                ' The movement type is read from the CAUCSET row at index nCsrigaCF, so that index
                ' must be inside the table.
                oClePrin.RitenuteFatture(CLN__STD.NTSCInt(dsPrin.Tables("CAUCSET").Rows(oClePrin.nCsrigaCF).Item("cs_tipmovr")), CLN__STD.NTSCInt(edConto.Text), lbConto.Text, CLN__STD.NTSCDec(Me.edTotdoc.Text), oClePrin.strSegnoContoCf, Nothing)
            End If

            If Not oClePrin.bNonValidare Then
                oClePrin.ProfessFatture(Me.grvIva.NTSGetCurrentDataRow())
            End If

            'Commit
            dsPrin.Tables("MOVIVA").AcceptChanges()

            'Abilita/Disabilita tasti barra e menu
            Me.tlbRecordCancellaContr.Enabled = False


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub grvIva_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) _
           Handles grvIva.NTSBeforeRowUpdate

        Dim bIsRowAdded As Boolean = False
        Dim nRowState As DataRowState = Nothing
        Try

            ' With no current row, only the totals are refreshed.
            If Me.grvIva.NTSGetCurrentDataRow Is Nothing Then
                Me.TotDarave(False)
                Exit Sub
            Else
                nRowState = Me.grvIva.NTSGetCurrentDataRow.RowState
            End If

            ' Cancelling the update keeps the row in edit and stops the save.
            If Not oClePrin.TestPreSalvaRigaIva() Then
                'Imposto e iva non concordano e non sono modificabili manualmente
                e.Allow = False
                Exit Sub
            End If

            ' A negative handle means no saved row is focused. In that case the header fields stay
            ' editable and totals are not recomputed here.
            If Me.grvIva.FocusedRowHandle >= 0 Then

                If nRowState = DataRowState.Added Then

                    bIsRowAdded = True

                ElseIf nRowState = DataRowState.Modified Then

                End If

                ' Once a VAT row is saved, the causal code and the VAT registers can no longer be
                ' changed.
                edCausale.Enabled = False
                edRegiva1.Enabled = False
                edRegiva2.Enabled = False

                'Ricalcola i totali dare/avere
                Me.TotDarave(False)

                If oClePrin.strMargine <> "N" Then

                    Dim currentRow As DataRow = Me.grvIva.NTSGetCurrentDataRow()

                    ' Margin handling runs only for rows that were added or edited since the last
                    ' AcceptChanges.
                    If nRowState = DataRowState.Modified Or nRowState = DataRowState.Added Then
                        Me.MargineGestione(CLN__STD.NTSCInt(currentRow("MI_RIGA")), CLN__STD.NTSCInt(currentRow("MI_CODIVA")), CLN__STD.NTSCDec(currentRow("MI_IMPONIB")), currentRow("xx_desciva").ToString(), Me.grvIva.NTSGetCurrentDataRow())
                    End If

                    currentRow = Nothing

                End If

            End If

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub grvIva_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) _
           Handles grvIva.NTSFocusedRowChanged

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            If Convert.ToString(Me.grvIva.GetFocusedRowCellValue(MI_CODIVA)) = "" And Me.grvIva.FocusedRowHandle < 0 Then

                'Imposta la colonna su cui posizionarsi in inserimento
                Me.grvIva.LeftCoord = 0
                If Me.MI_CODIVA.VisibleIndex < Me.MI_IMPONIB.VisibleIndex Then
                    Me.grvIva.FocusedColumn = Me.MI_CODIVA
                ElseIf Me.MI_IMPONIBVAL.VisibleIndex < Me.MI_IMPONIB.VisibleIndex And Me.MI_IMPONIBVAL.Visible Then
                    Me.grvIva.FocusedColumn = Me.MI_IMPONIBVAL
                Else
                    Me.grvIva.FocusedColumn = Me.MI_IMPONIB
                End If

            End If

            ' Totals balance when |taxable + VAT| equals |document total|, or when |taxable| alone
            ' equals it if the second VAT register is shown. For example taxable 100, VAT 22 and
            ' document 122 balance, and so do -100, -22 and 122, since only absolute values are
            ' compared. Focus also moves only when the counter-entry grid is visible, the VAT grid
            ' has rows, the new-row line is focused, and either bAutoDoubleIva is set or edNumpro2
            ' is zero.
            If (((Math.Abs(NTSCDec(edTotimp.Text) + NTSCDec(edTotiva.Text)) = Math.Abs(NTSCDec(edTotdoc.Text))) And (Not edRegiva2.Visible)) Or _
                (Math.Abs(NTSCDec(edTotimp.Text)) = Math.Abs(NTSCDec(edTotdoc.Text)) And (edRegiva2.Visible))) And _
                grContr.Visible = True And Me.grvIva.RowCount > 0 And Me.grvIva.FocusedRowHandle < 0 And Not (Not oClePrin.bAutoDoubleIva And Not (NTSCInt(edNumpro2.Text) = 0)) Then

                'Totali quadrati: passa alla griglia delle contropartite
                grContr.Focus()

            End If


        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub grContr_Enter(sender As Object, e As System.EventArgs) Handles grContr.Enter

        Dim aRowCurPos As Integer

        Dim bNuovoInserimento As Boolean = False

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bInApri Then
                'Viene saltata la fase di lettura dati dalla griglia
                Exit Sub
            End If

            ' With an empty dataset, none of the grid setup below can run.
            If dsPrin.Tables.Count = 0 Then
                Exit Sub
            End If


            If oClePrin.bOpen And Me.grvContr.FocusedRowHandle >= 0 Then

                GctlSetVisEnab(Me.tlbNavigazione, False)

            Else
                Me.tlbNavigazione.Enabled = False
            End If

            GctlSetVisEnab(Me.tlbRecordCancellaContr, False)
            GctlSetVisEnab(Me.tlbRecordRipristinaContr, False)
            GctlSetVisEnab(Me.tlbChiudiRegSaldo, False)

            ' When column 0 allows filtering and no sort, filter or grouping is active, the
            ' new-row line is disabled.
            If Me.grvContr.Columns(0).OptionsFilter.AllowFilter Then

                If Me.grvContr.SortedColumns.Count = 0 And Me.grvContr.FilteredColumnsCount = 0 And Me.grvContr.GroupedColumns.Count = 0 Then
                    Me.DisableNewRow()
                End If

            End If

            ' When column 0 does not allow filtering, a new row is created. The focused-row
            ' handler is called directly with Nothing args so the row is set up before the new-row
            ' line is disabled.
            If Me.grvContr.Columns(0).OptionsFilter.AllowFilter Then

            Else 'change 15/11/2011
                CreaNuovaRiga(True)
                grvContr_NTSFocusedRowChanged(grvContr, Nothing)
                Me.DisableNewRow()
            End If


            If Not Me.grvContr.NTSGetCurrentDataRow() Is Nothing Then
                Me.lbHelp.Text = Me.grvContr.NTSGetCurrentDataRow()("xx_helpriga").ToString
            Else
                Me.lbHelp.Text = ""
            End If

            ' Once counter-entry rows exist, the causal code is locked.
            If Me.grvContr.RowCount > 0 Then
                edCausale.Enabled = False
            End If

            If Me.grvContr.Columns(0).OptionsFilter.AllowFilter Then
                'change 15/11/2011
            Else
                If oClePrin.bRegistrazIva And oClePrin.bIvaVisContoeIvaInContr Then

                    'Se la riga corrente e' una riga iva si posiziona sulla prima riga di contropartita

                    If dcPrin.Position > -1 AndAlso NTSCInt(CType(dcPrin.Item(dcPrin.Position), System.Data.DataRowView).Item("pn_riga")) < -1 Then

                        bNuovoInserimento = False

                        For aRowCurPos = 0 To dcPrin.List.Count - 1
                            If NTSCInt(CType(dcPrin.Item(aRowCurPos), System.Data.DataRowView).Item("pn_riga")) > -2 Then
                                dcPrin.Position = aRowCurPos
                                bNuovoInserimento = True
                                Exit For
                            End If
                        Next

                        If Not bNuovoInserimento Then grvContr.NTSNuovo("")

                    End If

                End If
            End If

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try


    End Sub

    ''' <summary>
    ''' Leaving the grid turns off the row commands and clears the row help text.
    ''' </summary>
    Public Overridable Sub grContr_Leave(sender As Object, e As System.EventArgs) Handles grContr.Leave

        Try

            If oClePrin Is Nothing Then Exit Sub    ' Esce se l'oggetto non e' istanziato

            If oClePrin.bNonValidare Then
                'Le routine di validazione non devono essere eseguite
                Exit Sub
            End If

            If oClePrin.bOpen Then Me.tlbNavigazione.Enabled = False
            Me.tlbRecordCancellaContr.Enabled = False
            Me.tlbRecordRipristinaContr.Enabled = False
            Me.tlbChiudiRegSaldo.Enabled = False

            Me.lbHelp.Text = ""

        Catch ex As Exception

            Dim strRetError As String

            'Gestione errore
            strRetError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

End Class
