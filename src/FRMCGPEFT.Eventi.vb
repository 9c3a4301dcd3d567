' Shows and edits the rows of a single registration line, working on a private copy of the shared
' data set. In invoice mode (bIsFattura) it uses the RITENUT rows; otherwise it uses the PAGCOMP
' rows. Load moves the matching rows out of ds into dsLoc, binds the controls through dcLoc, then
' locks or unlocks them. FormClosing copies the rows back into ds and fills the public totals. The
' caller must set bIsFattura and nPnRiga before the form loads, and should read dTotRitenut,
' dTotAltriprev and dTotPrritenutper only after it closes.
Imports System.Math

Imports SytaVan.CLN__STD
Imports SytaVan.CLNAPP
Imports SytaVan.CLE__APP
Imports SytaVan.LIB_GENER
Imports SytaVan.NTSCalc

Partial Public Class FRMCGPEFT
  Inherits FRM__CHIL


  ''' <summary>
  ''' Holds exactly one table, cloned in Load from ds: RITENUT in invoice mode or PAGCOMP otherwise,
  ''' so each mode must only look up its own table name.
  ''' </summary>
  Public dsLoc As New System.Data.DataSet
  ''' <summary>
  ''' Its DataSource is set in Load. Bindcontrols registers the form's bound controls with it, and
  ''' FormClosing reads its Current row for the pre-unload check.
  ''' </summary>
  Public dcLoc As New System.Windows.Forms.BindingSource
  ''' <summary>
  ''' Only FormClosing sets these three totals, from edit box text rather than from the rows.
  ''' Invoice mode reads edRitenut, edAltriprev and edPrritenutper; payment mode reads edRitpag,
  ''' edRitpreditpag and edRitpreperpag.
  ''' </summary>
  Public dTotRitenut As Decimal = 0
  Public dTotAltriprev As Decimal = 0
  Public dTotPrritenutper As Decimal = 0
  Public nPnRiga As Integer = 0

  ''' <summary>
  ''' Copied as plain text into lbDesconto in both modes; it is never bound to a column.
  ''' </summary>
  Public strDesconto As String = ""
  ''' <summary>
  ''' Works in two opposite ways. Invoice mode binds the main controls to ritenut columns and gives
  ''' the payment boxes fixed defaults. Payment mode fetches the linked ritenut row and copies it as
  ''' unbound text, while the payment boxes are bound to pagcomp columns. Only bound controls write
  ''' back to dsLoc.
  ''' </summary>
  Public Sub Bindcontrols()

    Try

      ' Drops earlier bindings so that the binding added at the end of this method holds only the
      ' fields assigned in this call.
      NTSFormClearDataBinding(Me)

      If bIsFattura Then

        lbConto.NTSDbField = "ritenut.rt_conto"
        lbDesconto.Text = strDesconto
        cb7tipo.NTSDbField = "ritenut.rt_7tipo"
        lbProgr.NTSDbField = "ritenut.rt_progr"
        edCodtpco.NTSDbField = "ritenut.rt_codtpco"
        lbDescodtpco.NTSDbField = "ritenut.xx_codtpco"
        lbAnnpar.NTSDbField = "ritenut.rt_annpar"
        lbAlfpar.NTSDbField = "ritenut.rt_alfpar"
        lbNumpar.NTSDbField = "ritenut.rt_numpar"
        lbDatdoc.NTSDbField = "ritenut.rt_datdoc"
        lbAlfdoc.NTSDbField = "ritenut.rt_alfdoc"
        lbNumdoc.NTSDbField = "ritenut.rt_numdoc"
        ed7annoc.NTSDbField = "ritenut.rt_7annoc"
        ed7cdtri.NTSDbField = "ritenut.rt_7cdtri"
        lb7Cdtri.NTSDbField = "ritenut.xx_7cdtri"
        edPercomp.NTSDbField = "ritenut.rt_percomp"
        edPerrite.NTSDbField = "ritenut.rt_perrite"
        edPrpercomp.NTSDbField = "ritenut.rt_prpercomp"
        ed7alicom.NTSDbField = "ritenut.rt_7alicom"
        edPrperritedit.NTSDbField = "ritenut.rt_prperritedit"
        edPrperriteper.NTSDbField = "ritenut.rt_prperriteper"
        ed7totfat.NTSDbField = "ritenut.rt_7totfat"
        edIva.NTSDbField = "ritenut.rt_iva"
        edNonsogg.NTSDbField = "ritenut.rt_nonsogg"
        edNonsoggiva.NTSDbField = "ritenut.rt_nonsoggiva"
        edCompens.NTSDbField = "ritenut.rt_compens"
        edNettoimp.NTSDbField = "ritenut.xx_nettoimp"
        edRitenut.NTSDbField = "ritenut.rt_ritenut"
        edAltriprev.NTSDbField = "ritenut.rt_altriprev"
        edPrritenutdit.NTSDbField = "ritenut.rt_prritenutdit"
        edPrritenutper.NTSDbField = "ritenut.rt_prritenutper"
        ed7noncon.NTSDbField = "ritenut.rt_7noncon"
        ed7quopro.NTSDbField = "ritenut.rt_7quopro"
        edTotdoc.NTSDbField = "ritenut.rt_totdoc"
        ed7numnot.NTSDbField = "ritenut.rt_7numnot"
        ed7alfnot.NTSDbField = "ritenut.rt_7alfnot"
        ed7datnot.NTSDbField = "ritenut.rt_7datnot"
        ed7ritsos.NTSDbField = "ritenut.rt_7ritsos"
        ed7impenp.NTSDbField = "ritenut.rt_7impenp"
        ed7altsom.NTSDbField = "ritenut.rt_7altsom"
        ed7regtra.NTSDbField = "ritenut.rt_7regtra"
        ed7regsos.NTSDbField = "ritenut.rt_7regsos"
        ed7impopr.NTSDbField = "ritenut.rt_7impopr"
        ed7ritpre.NTSDbField = "ritenut.rt_7ritpre"
        ed7inatt.NTSDbField = "ritenut.rt_7iniatt"
        ed7finatt.NTSDbField = "ritenut.rt_7finatt"
        ed7imppre.NTSDbField = "ritenut.rt_7imppre"
        ed7alipre.NTSDbField = "ritenut.rt_7alipre"
        cb7codass.NTSDbField = "ritenut.rt_7codass"
        ckAvvparc.NTSText.NTSDbField = "ritenut.rt_avvparc"
        ckRicfatt.NTSText.NTSDbField = "ritenut.rt_ricfatt"

        'Info pagamento
        edDatPag.Text = IntSetDate("01/01/1900")
        edRitpag.Text = "0"
        edImppag.Text = "0"
        edRitpreditpag.Text = "0"
        edRitpreperpag.Text = "0"

      Else
        Dim DtTabLoc As New System.Data.DataTable
        ' Requires at least one PAGCOMP row in dsLoc. With none, Rows(0) throws, the catch logs
        ' it, and no binding is added.
        oclePrin.RitenuteLegRitenutaRkAll(NTSCInt(dsLoc.Tables("PAGCOMP").Rows(0).Item("rtp_progr")), DtTabLoc)

        ' If the lookup returns no row, the main controls keep whatever text they already had.
        If DtTabLoc.Rows.Count > 0 Then
          With DtTabLoc.Rows(0)
            lbConto.Text = .Item("rt_conto").ToString
            lbDesconto.Text = strDesconto
            cb7tipo.SelectedValue = .Item("rt_7tipo").ToString
            lbProgr.Text = .Item("rt_progr").ToString
            edCodtpco.Text = .Item("rt_codtpco").ToString
            lbDescodtpco.Text = .Item("xx_codtpco").ToString
            lbAnnpar.Text = .Item("rt_annpar").ToString
            lbAlfpar.Text = .Item("rt_alfpar").ToString
            lbNumpar.Text = .Item("rt_numpar").ToString
            lbDatdoc.Text = .Item("rt_datdoc").ToString
            lbAlfdoc.Text = .Item("rt_alfdoc").ToString
            lbNumdoc.Text = .Item("rt_numdoc").ToString
            ed7annoc.Text = .Item("rt_7annoc").ToString
            ed7cdtri.Text = .Item("rt_7cdtri").ToString
            lb7Cdtri.Text = .Item("xx_7cdtri").ToString
            edPercomp.Text = .Item("rt_percomp").ToString
            edPerrite.Text = .Item("rt_perrite").ToString
            edPrpercomp.Text = .Item("rt_prpercomp").ToString
            ed7alicom.Text = .Item("rt_7alicom").ToString
            edPrperritedit.Text = .Item("rt_prperritedit").ToString
            edPrperriteper.Text = .Item("rt_prperriteper").ToString
            ed7totfat.Text = .Item("rt_7totfat").ToString
            edIva.Text = .Item("rt_iva").ToString
            edNonsogg.Text = .Item("rt_nonsogg").ToString
            edNonsoggiva.Text = .Item("rt_nonsoggiva").ToString
            edCompens.Text = .Item("rt_compens").ToString
            edNettoimp.Text = .Item("xx_nettoimp").ToString
            edRitenut.Text = .Item("rt_ritenut").ToString
            edAltriprev.Text = .Item("rt_altriprev").ToString
            edPrritenutdit.Text = .Item("rt_prritenutdit").ToString
            edPrritenutper.Text = .Item("rt_prritenutper").ToString
            ed7noncon.Text = .Item("rt_7noncon").ToString
            ed7quopro.Text = .Item("rt_7quopro").ToString
            edTotdoc.Text = .Item("rt_totdoc").ToString
            ' Only the registration date is converted and shown in short date form; every other
            ' value is shown through its raw ToString.
            edDatregpn.Text = NTSCDate(.Item("rt_datreg")).ToShortDateString
            edNumregpn.Text = .Item("rt_numreg").ToString
            ed7numnot.Text = .Item("rt_7numnot").ToString
            ed7alfnot.Text = .Item("rt_7alfnot").ToString
            ed7datnot.Text = .Item("rt_7datnot").ToString
            ed7ritsos.Text = .Item("rt_7ritsos").ToString
            ed7impenp.Text = .Item("rt_7impenp").ToString
            ed7altsom.Text = .Item("rt_7altsom").ToString
            ed7regtra.Text = .Item("rt_7regtra").ToString
            ed7regsos.Text = .Item("rt_7regsos").ToString
            ed7impopr.Text = .Item("rt_7impopr").ToString
            ed7ritpre.Text = .Item("rt_7ritpre").ToString
            ed7inatt.Text = .Item("rt_7iniatt").ToString
            ed7finatt.Text = .Item("rt_7finatt").ToString
            ed7imppre.Text = .Item("rt_7imppre").ToString
            ed7alipre.Text = .Item("rt_7alipre").ToString
            cb7codass.SelectedValue = .Item("rt_7codass").ToString
            ckAvvparc.NTSText.Text = .Item("rt_avvparc").ToString
            ckRicfatt.NTSText.Text = .Item("rt_ricfatt").ToString
          End With
        End If

        ' The looked-up values now live only in the controls' text, so the table is emptied once
        ' copied.
        DtTabLoc.Clear()

        'Info pagamento
        edDatPag.NTSDbField = "pagcomp.rtp_datpag"
        edRitpag.NTSDbField = "pagcomp.rtp_impritenut"
        edImppag.NTSDbField = "pagcomp.rtp_imppag"
        edRitpreditpag.NTSDbField = "pagcomp.rtp_prritendit"
        edRitpreperpag.NTSDbField = "pagcomp.rtp_prritenper"

      End If

      'Aggiungo alle liste del binding manager
      NTSFormAddDataBinding(dcLoc, Me)

    Catch ERR As Exception
      ' Errors are passed to GestError and the method returns normally. The same pattern ends
      ' every handler below, so a failure never propagates to the caller.
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' The order matters: the local table must be filled and dcLoc given its source before
  ''' Bindcontrols. The lock state is set after binding, and ResetBindings comes last so the
  ''' controls show the row.
  ''' </summary>
  Private Sub FRMCGPEFT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    Dim dt2 As Data.DataTable = New System.Data.DataTable
    Dim drRow() As Data.DataRow
    Dim i As Integer = 0

    Try
      'GESTIONE
      AddHandler oclePrin.RemoteEvent, AddressOf Me.GestisciEventiEntity

      ' Runs before the size checks, which depend on the fmPagamento height.
      InitControls()

      'Dimensioni minime della form
      Me.MinimumSize = New Size(Me.Width, Me.Height - Me.fmPagamento.Height)

      If bIsFattura Then
        ' Clone copies the schema and table name but no rows, so dsLoc can later be indexed by the
        ' same name as ds.
        dt2 = ds.Tables("RITENUT").Clone()
      Else
        dt2 = ds.Tables("PAGCOMP").Clone()
      End If

      ' Ensures a reload never leaves a second table beside the new clone.
      dsLoc.Tables.Clear()
      dsLoc.Tables.Add(dt2)

      If bIsFattura Then
        ' Filters by registration date, registration number and line. For example, if three rows
        ' share the registration and one has rt_rigareg = nPnRiga = 2, dsLoc receives that one
        ' row.
        drRow = ds.Tables("RITENUT").Select("rt_datreg = " & CDataSQL(oclePrin.strDatreg) & _
                                            " AND rt_numreg = " & oclePrin.lNumeroReg.ToString & _
                                            " AND rt_rigareg = " & nPnRiga.ToString)

        For i = 0 To drRow.Length - 1
          dsLoc.Tables("RITENUT").ImportRow(drRow(i))
          ' Deleting each source row leaves ds with no live copy while the form is open.
          ' FormClosing imports the edited row back, and ds.AcceptChanges there finalises the
          ' deletion.
          drRow(i).Delete()
        Next
        ' Imported rows keep their row state; accepting here makes them Unchanged, so later edits
        ' show up as modifications.
        dsLoc.Tables("RITENUT").AcceptChanges()
        dcLoc.DataSource = dsLoc.Tables("RITENUT")
        ' Gives oclePrin the local table, so its calculations act on the copy being edited rather
        ' than on ds.
        oclePrin.SetDataTableRITENUT(DittaCorrente, bIsFattura, dsLoc.Tables("RITENUT"))
      Else
        drRow = ds.Tables("PAGCOMP").Select("rtp_datreg = " & CDataSQL(oclePrin.strDatreg) & _
                                            " AND rtp_numreg = " & oclePrin.lNumeroReg.ToString & _
                                            " AND rtp_rigareg = " & nPnRiga.ToString)

        For i = 0 To drRow.Length - 1
          dsLoc.Tables("PAGCOMP").ImportRow(drRow(i))
          drRow(i).Delete()
        Next
        dsLoc.Tables("PAGCOMP").AcceptChanges()
        dcLoc.DataSource = dsLoc.Tables("PAGCOMP")
        oclePrin.SetDataTableRITENUT(DittaCorrente, bIsFattura, dsLoc.Tables("PAGCOMP"))
      End If

      'acquisizione valori
      Bindcontrols()

      If bIsFattura Then
        fmRegcg.Visible = False
        ' In invoice mode the payment frame is not used, so the form shrinks by its height,
        ' matching the MinimumSize set above.
        Me.Height = Me.Height - Me.fmPagamento.Height
        ' Assumes at least one row matched the filter. Rows flagged "S" in rt_ricfatt open
        ' read-only.
        If dsLoc.Tables("RITENUT").Rows(0).Item("rt_ricfatt").ToString = "S" Then
          'La fattura è già stata richiamata per cui è bloccata
          Me.BloccaControlli(True)
        Else
          'Sblocca tutti gli oggetti
          Me.BloccaControlli(False)
        End If
      Else
        ' Payment mode always opens locked, because the main values shown there are unbound text.
        Me.GctlSetVisEnab(Me.fmRegcg, True)
        'Blocca tutti gli oggetti
        Me.BloccaControlli(True)
      End If

      Me.GctlSetRoules()

      ' Refreshes every bound control from dcLoc after the binding and lock changes, then
      ' positions on the first (normally the only) row.
      dcLoc.ResetBindings(False)
      Me.dcLoc.MoveFirst()

    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' If the check fails, the close is cancelled and nothing is copied back. The rows stay only in
  ''' dsLoc, and their originals remain deleted in ds.
  ''' </summary>
  Private Sub FRMCGPEFT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Dim i As Integer = 0

    Try
      ' Pushes any pending edit in the focused control into the row before it is checked and
      ' copied.
      Me.ValidaLastControl()

      If Not oclePrin.frmPeftTestPreUnload(CType(dcLoc.Current, DataRowView).Row) Then
        e.Cancel = True
        Exit Sub
      End If

      If bIsFattura Then
        ' ImportRow copies each local row, edited state included, into ds; AcceptChanges then
        ' commits it and drops the rows deleted in Load.
        For i = 0 To dsLoc.Tables("RITENUT").Rows.Count - 1
          ds.Tables("RITENUT").ImportRow(dsLoc.Tables("RITENUT").Rows(i))
        Next
        ds.Tables("RITENUT").AcceptChanges()
        dTotRitenut = NTSCDec(edRitenut.Text)
        dTotAltriprev = NTSCDec(edAltriprev.Text)
        dTotPrritenutper = NTSCDec(edPrritenutper.Text)
      Else
        For i = 0 To dsLoc.Tables("PAGCOMP").Rows.Count - 1
          ' Before copying back, the year field is forced to the year of the payment date. For
          ' example, a payment dated 15/03 of a given year stores that year.
          dsLoc.Tables("PAGCOMP").Rows(i).Item("rtp_7annoc") = NTSCDate(dsLoc.Tables("PAGCOMP").Rows(i).Item("rtp_datpag")).Year
          ds.Tables("PAGCOMP").ImportRow(dsLoc.Tables("PAGCOMP").Rows(i))
        Next
        ds.Tables("PAGCOMP").AcceptChanges()
        dTotRitenut = NTSCDec(edRitpag.Text)
        dTotAltriprev = NTSCDec(edRitpreditpag.Text)
        dTotPrritenutper = NTSCDec(edRitpreperpag.Text)
      End If


    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  Private Sub FRMCGPEFT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    Try
      ' Fires only for a bare F5; any Ctrl, Alt or Shift modifier skips the zoom.
      If e.KeyCode = Windows.Forms.Keys.F5 And Not e.Control And Not e.Alt And Not e.Shift Then
        Me.Zoom()
        e.Handled = True
      End If

    Catch Err As Exception
      Dim strErr As String = GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' Sets the edit state for both modes. Locking disables each control directly and shows the
  ''' payment frame. Unlocking hands each control to GctlSetVisEnab, so its final state is decided
  ''' there rather than here.
  ''' </summary>
  Public Sub BloccaControlli(ByVal bLock As Boolean)

    Try

      If bLock = True Then

        'Disabilita tutti gli oggetti
        Me.cmdIncassi.Visible = False
        Me.edCodtpco.Enabled = False
        Me.ed7annoc.Enabled = False
        Me.cb7tipo.Enabled = False
        Me.edPercomp.Enabled = False
        Me.edPerrite.Enabled = False
        Me.edPrpercomp.Enabled = False
        Me.ed7alicom.Enabled = False
        Me.edPrperritedit.Enabled = False
        Me.edPrperriteper.Enabled = False
        Me.edIva.Enabled = False
        Me.edNonsogg.Enabled = False
        Me.ed7noncon.Enabled = False
        Me.edNonsoggiva.Enabled = False
        Me.edRitenut.Enabled = False
        Me.edAltriprev.Enabled = False
        Me.edPrritenutdit.Enabled = False
        Me.edPrritenutper.Enabled = False
        Me.ed7cdtri.Enabled = False
        Me.ed7ritsos.Enabled = False
        Me.ed7impenp.Enabled = False
        Me.ed7altsom.Enabled = False
        Me.ed7regtra.Enabled = False
        Me.ed7regsos.Enabled = False
        Me.ed7impopr.Enabled = False
        Me.ed7ritpre.Enabled = False
        Me.cb7codass.Enabled = False
        Me.ed7inatt.Enabled = False
        Me.ed7finatt.Enabled = False
        Me.ed7imppre.Enabled = False
        Me.ed7alipre.Enabled = False

        Me.GctlSetVisEnab(Me.fmPagamento, True)
        Me.GctlSetVisEnab(Me.lbPagamentoLabel, True)

      Else

        'Abilita tutti gli oggetti
        Me.GctlSetVisEnab(Me.cmdIncassi, True)
        Me.GctlSetVisEnab(Me.edCodtpco, False)
        Me.GctlSetVisEnab(Me.ed7annoc, False)
        Me.GctlSetVisEnab(Me.cb7tipo, False)
        Me.GctlSetVisEnab(Me.edPercomp, False)
        Me.GctlSetVisEnab(Me.edPerrite, False)
        Me.GctlSetVisEnab(Me.edPrpercomp, False)
        Me.GctlSetVisEnab(Me.ed7alicom, False)
        Me.GctlSetVisEnab(Me.edPrperritedit, False)
        Me.GctlSetVisEnab(Me.edPrperriteper, False)
        Me.GctlSetVisEnab(Me.edIva, False)
        Me.GctlSetVisEnab(Me.edNonsogg, False)
        Me.GctlSetVisEnab(Me.ed7noncon, False)
        Me.GctlSetVisEnab(Me.edNonsoggiva, False)
        Me.GctlSetVisEnab(Me.edRitenut, False)
        Me.GctlSetVisEnab(Me.edAltriprev, False)
        Me.GctlSetVisEnab(Me.edPrritenutdit, False)
        Me.GctlSetVisEnab(Me.edPrritenutper, False)
        Me.GctlSetVisEnab(Me.ed7cdtri, False)
        Me.GctlSetVisEnab(Me.ed7ritsos, False)
        Me.GctlSetVisEnab(Me.ed7impenp, False)
        Me.GctlSetVisEnab(Me.ed7altsom, False)
        Me.GctlSetVisEnab(Me.ed7regtra, False)
        Me.GctlSetVisEnab(Me.ed7regsos, False)
        Me.GctlSetVisEnab(Me.ed7impopr, False)
        Me.GctlSetVisEnab(Me.ed7ritpre, False)
        Me.GctlSetVisEnab(Me.cb7codass, False)
        Me.GctlSetVisEnab(Me.ed7inatt, False)
        Me.GctlSetVisEnab(Me.ed7finatt, False)
        Me.GctlSetVisEnab(Me.ed7imppre, False)
        Me.GctlSetVisEnab(Me.ed7alipre, False)

        Me.fmPagamento.Visible = False
        Me.lbPagamentoLabel.Visible = False

      End If

      ' The recalculation button follows whatever state edIva ended in, so it is offered only
      ' while the amounts can be edited.
      If Me.edIva.Enabled Then
        Me.GctlSetVisEnab(Me.cmdRicalcola, True)
      Else
        Me.cmdRicalcola.Visible = False
      End If

    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' Closing runs FormClosing, where the validation and the copy back to ds happen; a failed check
  ''' keeps the form open.
  ''' </summary>
  Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    Try
      Me.Close()
    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  ''' <summary>
  ''' Converts the progressive number shown in lbProgr to an integer and displays the text oclePrin
  ''' builds for it.
  ''' </summary>
  Private Sub cmdIncassi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIncassi.Click
    Try
      '08/11/2013 - passato progressivo pagamento al posto numero effetto
      oApp.MsgBoxInfo(oclePrin.RitenuteGetMgsboxPagamentiAssociati(NTSCInt(lbProgr.Text)))
    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Always works on the first RITENUT row of dsLoc, which exists only in invoice mode;
  ''' BloccaControlli shows this button only when edIva is enabled.
  ''' </summary>
  Private Sub cmdRicalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRicalcola.Click
    Try
      oclePrin.RitenuteCalcolaTotali(dsLoc.Tables("RITENUT").Rows(0), 0)
    Catch ERR As Exception
      Dim strErr As String = GestError(ERR, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub Zoom()

    ' Remembers the focused control so focus can be restored after the zoom window closes.
    Dim oControlCheck As System.Windows.Forms.Control = Nothing
    Dim oPat As New CLE__PATB

    Try
      oControlCheck = NTSFindControlFocused(Me)

      ' With no focused control there is nothing to zoom, so the method exits.
      If oControlCheck Is Nothing Then Exit Sub

      If edCodtpco.Focused Then
        ' Passes the year typed in ed7annoc to the lookup along with the current code; a
        ' non-numeric year becomes whatever NTSCInt returns.
        oPat.nAnno = NTSCInt(ed7annoc.Text)
        Me.SetFastZoom(Me.edCodtpco.Text, oPat)
        NTSZOOM.strIn = Me.edCodtpco.Text
        NTSZOOM.ZoomStrIn("ZOOMTABCAUS", DittaCorrente, oPat)
        ' Writes the choice back only when it differs, so the control's text is not reassigned
        ' needlessly.
        If (NTSZOOM.strIn <> Me.edCodtpco.Text) Then
          Me.edCodtpco.Text = NTSZOOM.strIn
        End If
      Else
        ' Every other control uses the standard zoom behaviour.
        Me.NTSCallStandardZoom()
      End If


      oControlCheck.Focus()

    Catch Err As Exception
      Dim strErr As String = GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Releases the designer's components only during an explicit dispose, then lets the base form
    ' finish.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

End Class
