' Runs the entry-line grid of the registration form: it draws cells, reacts to edited values,
' handles focus moving between columns and rows, and drives the filter editors of the opening
' grid. An edited cell goes through NTSCellValueChanged, which refreshes column visibility and
' controls new-row insertion. For an amount on a row with an account, it also calls the oClePrin
' routines for professional, withholding, deferred-VAT and asset handling. Committing a row
' accepts changes on the PRINOT table and recomputes totals, while a focus change resets balance,
' toolbar and help state for the focused row. Several handlers return early while oClePrin is
' Nothing, bInApri is set or bNonValidare is set, and every handler sends exceptions to
' CLN__STD.GestError instead of raising them.
#Region "Imports"

Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils

#End Region

Partial Public Class FRMCGPRIN
  Inherits FRM__CHIL

#Region "Controlli"
#End Region

  ''' <summary>
  ''' Chooses bold or strikeout for each cell from xx_daraved and xx_cksegno. For example, with
  ''' xx_daraved = "E", pn_dare draws bold and pn_avere draws struck, and xx_cksegno = "2" strikes
  ''' the dare columns whatever xx_daraved says.
  ''' </summary>
  Public Overridable Sub grvContr_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvContr.CustomDrawCell
    Dim bGrassetto As Boolean = False
    Dim bBarrato As Boolean = False
    Dim dtrT As DataRow = Nothing
    Try
      ' Negative handles belong to rows that are not data rows, such as group rows or the new-item
      ' row, so they have no DataRow to read.
      If e.RowHandle < 0 Then Return

      dtrT = grvContr.GetDataRow(e.RowHandle)
      Select Case e.Column.Name
        Case "pn_conto"
        Case "pn_dare"
          If dtrT!xx_daraved.ToString = "D" Or dtrT!xx_daraved.ToString = "E" Then bGrassetto = True
          If dtrT!xx_daraved.ToString = "B" Then bBarrato = True
          If dtrT!xx_cksegno.ToString = "2" Then bBarrato = True
        Case "pn_dareval"
          If dtrT!xx_daraved.ToString = "D" Or dtrT!xx_daraved.ToString = "E" Then bGrassetto = True
          If dtrT!xx_daraved.ToString = "B" Then bBarrato = True
          If dtrT!xx_cksegno.ToString = "2" Then bBarrato = True
        Case "pn_avere"
          If dtrT!xx_daraved.ToString = "A" Or dtrT!xx_daraved.ToString = "B" Then bGrassetto = True
          If dtrT!xx_daraved.ToString = "E" Then bBarrato = True
          If dtrT!xx_cksegno.ToString = "1" Then bBarrato = True
        Case "pn_avereval"
          If dtrT!xx_daraved.ToString = "A" Or dtrT!xx_daraved.ToString = "B" Then bGrassetto = True
          If dtrT!xx_daraved.ToString = "E" Then bBarrato = True
          If dtrT!xx_cksegno.ToString = "1" Then bBarrato = True
        Case "pn_darave"
          ' And binds tighter than Or here, so the cell is struck when xx_cksegno is neither "0"
          ' nor empty, or when xx_daraved is "B" or "E".
          If dtrT!xx_cksegno.ToString <> "0" And dtrT!xx_cksegno.ToString <> "" Or dtrT!xx_daraved.ToString = "B" Or dtrT!xx_daraved.ToString = "E" Then bBarrato = True
      End Select

      ' Bold replaces the whole style, which is why the strikeout below ORs onto the current style
      ' instead of replacing it.
      If bGrassetto Then e.Appearance.Font = New Font(e.Appearance.Font, FontStyle.Bold)
      ' The strikeout style is combined with the existing one, so a cell that is both bold and
      ' struck keeps both styles.
      If bBarrato Then e.Appearance.Font = New Font(e.Appearance.Font, e.Appearance.Font.Style Or FontStyle.Strikeout)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub grvContr_NTSCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvContr.NTSCellValueChanged
    Dim dtrT As DataRow = Nothing
    Dim drsStato As DataRowState
    Dim dttTmp As DataTable
    Dim nNumPar As Integer
    Try
      drsStato = grvContr.NTSGetCurrentDataRow().RowState
      If oClePrin Is Nothing Then Return
      ' While bNonValidare is set, only changes to pn_darave and xx_importoda are still processed.
      If oClePrin.bNonValidare And e.Column.Name <> "pn_darave" And e.Column.Name <> "xx_importoda" Then Return
      If oClePrin.bInApri Then Return

      dtrT = grvContr.GetDataRow(e.RowHandle)

      If e.Column.Name = "pn_conto" Or e.Column.Name = "xx_conto" Then VisColonneData()
      If e.Column.Name = "pn_codvalu" Then VisColonneValuta()

      ' A row with no account blocks inserting further rows; otherwise the decision is left to
      ' DisableNewRow.
      If CLN__STD.NTSCInt(dtrT!pn_conto) = 0 Then
        grvContr.NTSAllowInsert = False
      Else
        DisableNewRow()
      End If

      ' Proposes a partita number only for a new registration, when pn_alfpar was just edited on a
      ' partite row that has no number yet. If the ANAGRA lookup returns no row, Rows(0) throws
      ' and the Catch logs it. A zero result from GetNumPart leaves pn_numpar unchanged.
      If bProponiNumPartSuRiga And oClePrin.bNew And e.Column.Name = "pn_alfpar" And dtrT!pn_partite.ToString = "S" And CLN__STD.NTSCInt(dtrT!pn_numpar) = 0 And dtrT!pn_alfpar.ToString.Trim <> "" Then
        dttTmp = New DataTable
        nNumPar = 0
        oMenu.ValCodiceDb(dtrT!pn_conto.ToString, DittaCorrente, "ANAGRA", "N", "", dttTmp, "", "", "")
        If dttTmp.Rows(0)!an_tipo.ToString <> "S" Then
          nNumPar = oClePrin.GetNumPart(dtrT!pn_alfpar.ToString, dtrT!pn_annpar.ToString)
          If nNumPar <> 0 Then dtrT!pn_numpar = nNumPar
        End If
      End If

      If CLN__STD.NTSCInt(dtrT!pn_conto) <> 0 Then
        ' Because And binds tighter than Or, the bNonValidare and Modified checks apply only to
        ' the avere branch. A nonzero pn_dare edit passes on its own.
        If e.Column.Name = "pn_dare" And CLN__STD.NTSCDec(dtrT!pn_dare) <> 0 Or e.Column.Name = "pn_avere" And CLN__STD.NTSCDec(dtrT!pn_avere) <> 0 And Not oClePrin.bNonValidare And dtrT.RowState = DataRowState.Modified Then
          Me.Cursor = Cursors.WaitCursor

          ' Professional handling runs only for pn_movcron values 1 to 6, and is skipped while
          ' bSelScadFase2 is set.
          If CLN__STD.NTSCInt(dtrT!pn_movcron) > 0 And CLN__STD.NTSCInt(dtrT!pn_movcron) < 7 And oClePrin.bProfessionista Then
            If Not bSelScadFase2 Then oClePrin.ProfessIncpag(CLN__STD.NTSCInt(dtrT!pn_conto), dtrT!xx_conto.ToString, dtrT!pn_movcron.ToString, CLN__STD.NTSCInt(dtrT!pn_riga), CLN__STD.NTSCDec(dtrT!xx_importoda), dtrT!pn_darave.ToString, True, dtrT)
          End If

          If CLN__STD.NTSCInt(dtrT!pn_tipmovr) = 1 And oClePrin.bRitenute Then oClePrin.RitenuteFatture(CLN__STD.NTSCInt(dtrT!pn_tipmovr), CLN__STD.NTSCInt(dtrT!pn_conto), dtrT!xx_conto.ToString, CLN__STD.NTSCDec(dtrT!xx_importoda), dtrT!pn_darave.ToString, dtrT)

          ' Payment-type movements 2 and 5 go to RitenutePag, while type 1 above goes to
          ' RitenuteFatture.
          If (CLN__STD.NTSCInt(dtrT!pn_tipmovr) = 2 Or CLN__STD.NTSCInt(dtrT!pn_tipmovr) = 5) And oClePrin.bRitenute Then
            If dtrT.RowState = DataRowState.Modified Or dtrT.RowState = DataRowState.Added Then
              If Not bSelScadFase2 Then oClePrin.RitenutePag(CLN__STD.NTSCInt(dtrT!pn_conto), dtrT!xx_conto.ToString, CLN__STD.NTSCInt(dtrT!pn_tipmovr), CLN__STD.NTSCInt(dtrT!pn_riga), CLN__STD.NTSCDec(dtrT!xx_importoda), dtrT!pn_darave.ToString, True, dtrT, False, False)
            End If
          End If

          If oClePrin.nIvaDiff = 2 Then
            If Not bSelScadFase2 Then oClePrin.IncassoIvaDiff(CLN__STD.NTSCInt(dtrT!pn_conto), dtrT!xx_conto.ToString, CLN__STD.NTSCInt(dtrT!pn_riga), CLN__STD.NTSCDec(dtrT!xx_importoda), dtrT!pn_darave.ToString, False, dtrT)
          End If

          ' Tests the focused column rather than e.Column. The amount passed is pn_dare when it is
          ' nonzero, else pn_avere; for example, dare 0 and avere 150 gives 150.
          If oClePrin.bCespiti And CLN__STD.NTSCStr(dtrT!pn_tipmovc) = "1" And CLN__STD.NTSCInt(dtrT!pn_conto) <> 0 And (grvContr.FocusedColumn.Name = "pn_dare" And CLN__STD.NTSCDec(dtrT!pn_dare) <> 0 Or grvContr.FocusedColumn.Name = "pn_avere" And CLN__STD.NTSCDec(dtrT!pn_avere) <> 0 Or grvContr.FocusedColumn.Name = "xx_importoda") Then
            oClePrin.MovimentaCespiti(CLN__STD.NTSCInt(dtrT!pn_riga), CLN__STD.NTSCDec(IIf(CLN__STD.NTSCDec(dtrT!pn_dare) <> 0, CLN__STD.NTSCDec(dtrT!pn_dare), CLN__STD.NTSCDec(dtrT!pn_avere))), CLN__STD.NTSCStr(dtrT!xx_conto), CLN__STD.NTSCInt(dtrT!pn_conto), dtrT)
          End If

          Me.Cursor = Cursors.Default
        End If
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' When leaving pn_conto for xx_conto on a partite row, focus is redirected to pn_numpar. It then
  ''' opens either the scadenze selection or the partite zoom, depending on bApriZoomScadenze and
  ''' bApriZoomPartite.
  ''' </summary>
  Public Overridable Sub grvContr_NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvContr.NTSFocusedColumnChanged
    Dim strColonna As String = ""
    Try
      If e.PrevFocusedColumn Is Nothing Then Return

      ' Only acts when the row already has an account; the causale table must hold at least one
      ' row for the tb_tipmov test.
      If e.PrevFocusedColumn.Name = "pn_conto" And CLN__STD.NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, "pn_conto")) <> 0 Then
        ' Saves the target column name because focus is moved to pn_numpar before the zoom opens.
        strColonna = e.FocusedColumn.Name
        If CLN__STD.NTSCStr(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, "pn_partite")) = "S" And Not oClePrin.bInInsertScadenze And (CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0)!tb_tipmov) = "X" Or CLN__STD.NTSCStr(oClePrin.dttTabcauc.Rows(0)!tb_tipmov) = "Q") And (CLN__STD.NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, "pn_numpar")) = 0 Or CLN__STD.NTSCInt(grvContr.GetRowCellValue(grvContr.FocusedRowHandle, "pn_numpar")) = CLN__STD.NTSCInt(edNumdoc.Text)) And e.FocusedColumn.Name = "xx_conto" And (bApriZoomPartite Or bApriZoomScadenze) Then
          grvContr.FocusedColumn = pn_numpar
          grContr.Focus()
          If bApriZoomScadenze Then
            If oClePrin.bNew Then
              ' The scadenze selection opens automatically only on a new registration, for
              ' operation types 2 or 3 or rows whose pn_csriga is 0.
              If CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!xx_tipoop) = 2 Or CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!xx_tipoop) = 3 Or CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!pn_csriga) = 0 Then tlbSelezScad_ItemClick(tlbSelScadDa, Nothing)
            End If
          Else
            tlbZoom_ItemClick(tlbZoom, Nothing)
            ' After the partite zoom closes, focus goes back to the column the user was moving to
            ' and then advances one column.
            grvContr.FocusedColumn = grvContr.Columns(strColonna)
            grvContr.NTSMoveNextColunn()
          End If
        End If
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub grvContr_NTSRowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grvContr.NTSRowUpdated
    Try
      ' Accepts changes on the whole PRINOT table, so every row returns to Unchanged. The RowState
      ' tests in the other handlers then only see edits made after this commit.
      dsPrin.Tables("PRINOT").AcceptChanges()
      ' The causale is locked once any row with a positive pn_riga exists and the grid is visible.
      If dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 And grContr.Visible Then edCausale.Enabled = False
      TotDarave(False)
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub grvContr_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvContr.NTSFocusedRowChanged
    Try
      If oClePrin Is Nothing Then Return
      If oClePrin.bNonValidare Then Return
      If oClePrin.bInApri Then Return

      VisColonneValuta()
      VisColonneData()

      If Not dsPrin Is Nothing AndAlso Not dsPrin.Tables("PRINOT") Is Nothing AndAlso dsPrin.Tables("PRINOT").Rows.Count > 0 Then TotDarave(False)

      ' Navigation is handed to GctlSetVisEnab only for an open registration focused on a real
      ' row; otherwise it is disabled outright.
      If oClePrin.bOpen And grvContr.FocusedRowHandle >= 0 Then
        GctlSetVisEnab(tlbNavigazione, False)
      Else
        tlbNavigazione.Enabled = False
      End If

      If Not grvContr.NTSGetCurrentDataRow() Is Nothing Then
        ' The balance field is kept only when the focused row is Unchanged with zero pn_importo.
        ' Any other row, or no current row, resets it to "0".
        If Not (grvContr.NTSGetCurrentDataRow().RowState = DataRowState.Unchanged And CLN__STD.NTSCDec(grvContr.NTSGetCurrentDataRow()!pn_importo) = 0) Then
          edSaldo.Text = "0"
        End If
      Else
        edSaldo.Text = "0"
      End If

      ' Filtering on the first column is used as a switch: only when filtering is off does
      ' CreaNuovaRiga run and the new-row rule below apply.
      If Not grvContr.Columns(0).OptionsFilter.AllowFilter Then CreaNuovaRiga(False)

      If grvContr.FocusedRowHandle > -1 Then lbHelp.Text = grvContr.NTSGetCurrentDataRow()!xx_helpriga.ToString

      ' Rows with negative pn_riga or pn_csriga -2 disable the grid and row toolbar buttons. Any
      ' other focused row re-enables them, so the state always follows the focused row.
      If Not grvContr.NTSGetCurrentDataRow() Is Nothing AndAlso (CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!pn_riga) < 0 Or CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!pn_csriga) = -2) Then
        grvContr.Enabled = False
        tlbRecordRipristinaContr.Enabled = False
        tlbRecordCancellaContr.Enabled = False
        tlbChiudiRegSaldo.Enabled = False
        tlbZoom.Enabled = False
        tlbMenuRegistrazione.Enabled = False
        tlbStrumenti.Enabled = False
      Else
        grvContr.Enabled = True
        tlbRecordRipristinaContr.Enabled = True
        tlbRecordCancellaContr.Enabled = True
        tlbChiudiRegSaldo.Enabled = True
        tlbZoom.Enabled = True
        tlbMenuRegistrazione.Enabled = True
        tlbStrumenti.Enabled = True
      End If

      BloccaColonne()

      If Not grvContr.Columns(0).OptionsFilter.AllowFilter Then
        If Not e Is Nothing Then
          If CLN__STD.NTSCInt(e.FocusedRowHandle) >= 0 Then
            ' Same rule as in NTSCellValueChanged, except that an empty account blocks insertion
            ' only once at least one row with positive pn_riga exists.
            If CLN__STD.NTSCInt(grvContr.NTSGetCurrentDataRow()!pn_conto) = 0 And dsPrin.Tables("PRINOT").Select("pn_riga > 0").Length > 0 Then
              grvContr.NTSAllowInsert = False
            Else
              DisableNewRow()
            End If
          End If
        End If
      End If
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Returns False only in FRIENDLY mode when both today and the registration date are past the
  ''' activation key's expiry. For example, after expiry, a registration dated before it is still
  ''' allowed, but one dated after it is refused. Because the result is set to True first, an
  ''' exception also yields True.
  ''' </summary>
  Public Overridable Function OperazioneConsentita() As Boolean
    Try
      OperazioneConsentita = True
      If CLN__STD.FRIENDLY And CLN__STD.NTSCDate(Now.ToShortDateString) > CLN__STD.NTSCDate(oApp.ActKey.DataScad) And CLN__STD.NTSCDate(edDatreg.Text) > CLN__STD.NTSCDate(oApp.ActKey.DataScad) Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 130161960628802790, "Attenzione!" & vbCrLf & "Chiave di attivazione scaduta!" & vbCrLf & "Operazione NON consentita su registrazioni posteriori al '|" & oApp.ActKey.DataScad & "|'."))
        Return False
      End If
      Return True
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Function

  Public Overridable Sub cbFiltTipo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFiltTipo.SelectedValueChanged
    Try
      ' Filter type "0" disables both date bounds; any other type hands them to GctlSetVisEnab.
      ' Either way the opening grid is reloaded.
      If cbFiltTipo.SelectedValue = "0" Then
        edFiltDataDa.Enabled = False
        edFiltDataA.Enabled = False
      Else
        GctlSetVisEnab(edFiltDataDa, False)
        GctlSetVisEnab(edFiltDataA, False)
      End If
      CaricaGrigliaFiltriApertura()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Each filter editor reloads the opening grid as soon as its value is validated and changed,
  ''' with no batching across editors.
  ''' </summary>
  Public Overridable Sub edFiltCauc_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edFiltCauc.ValidatedAndChanged
    Try
      CaricaGrigliaFiltriApertura()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edFiltConto_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edFiltConto.ValidatedAndChanged
    Try
      CaricaGrigliaFiltriApertura()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edFiltDataDa_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edFiltDataDa.ValidatedAndChanged
    Try
      CaricaGrigliaFiltriApertura()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' The two date bounds reload independently, so changing both requeries the grid twice.
  ''' </summary>
  Public Overridable Sub edFiltDataA_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edFiltDataA.ValidatedAndChanged
    Try
      CaricaGrigliaFiltriApertura()
    Catch ex As Exception
      Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

End Class
