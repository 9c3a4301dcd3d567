Imports SytaVan.Stubs

''' <summary>The remaining jobs of FRMCGPRIN (restore/exit, rows, lookups, account record, dialogs, hand-offs, options), through its own handlers, behind the licence.</summary>
Public Class FRMCGPRINJobsTests
   Inherits TestBase

   ''' <summary>Types account (0 = the one the causale proposes) and amount on the focused journal row, then goes to the grid's new row.</summary>
   Private Shared Function Digita(ByVal frm As FRMCGPRIN, ByVal nConto As Integer, ByVal col As NTSGridColumn, ByVal dImporto As Decimal) As DataRow
      Dim grv As NTSGridView = frm.grvContr
      ' Focusing the grid first makes the form propose the journal row. That proposed row is read
      ' here, before focus moves on, so the caller gets back the row just typed and not the next
      ' one.
      frm.grContr.Focus()
      Dim dr As DataRow = grv.NTSGetCurrentDataRow()
      grv.FocusedColumn = frm.pn_conto
      ' Zero leaves pn_conto as the causale step proposed it, so callers pass 0 when they want to
      ' check or accept the proposed account.
      If nConto <> 0 Then grv.SetFocusedValue(nConto)
      grv.FocusedColumn = col
      grv.SetFocusedValue(dImporto)
      ' Moving to the new-item row ends the edit of the typed row. In the sequence test, the row
      ' that is current afterwards already holds the next step's proposal.
      grv.FocusedRowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle
      Return dr
   End Function

   ''' <summary>A sales invoice of 122 to nConto, typed in the header and both grids: VAT 22% on 100, revenue 100.</summary>
   Private Shared Function FatturaVendita(ByVal frm As FRMCGPRIN, ByVal nConto As Integer) As Integer
      ' The document total is 122 = 100 revenue + 22 VAT, so 122 on the customer balances the 22
      ' VAT row and the 100 revenue row. Nothing is saved here; callers save through Salva when
      ' they need stored rows.
      Nuova(frm, 1)
      Documento(frm, 7, nConto, 122D)
      IvaDigitata(frm, 22, 100D)
      ' Account 0 lets the revenue account come from the causale step.
      Digita(frm, 0, frm.pn_avere, 100D)
      Return CInt(frm.edNumreg.Text)
   End Function

   Private Shared Sub Salva(ByVal frm As FRMCGPRIN, ByVal oApp As TestApp)
      ' A refused save leaves bNew True. The messages collected so far become the failure text, so
      ' a rejected save shows its reason.
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
   End Sub

   ''' <summary>The program started by the next hand-off: the stand-in window records what it was given.</summary>
   Private Function StandIn(ByVal azione As Action) As FRMSTANDIN
      Dim f As FRMSTANDIN = Nothing
      ' The callback is registered before the action runs, so it receives the window that the
      ' action opens. NotNull fails the test when the action opened none.
      AlProssimo(Of FRMSTANDIN)(Sub(x) f = x)
      azione()
      Assert.NotNull(f)
      Return f
   End Function

   Private Function Righe(ByVal nNumreg As Integer) As DataTable
      ' Rows come back in pn_riga order, so tests can compare account sequences as stored and
      ' treat Rows(0) as the first row.
      Return oApp.DbQuery("SELECT * FROM PRINOT WHERE codditt = 'DEMO' AND pn_numreg = @p0 ORDER BY pn_riga", nNumreg)
   End Function

   <Fact>
   Public Sub Ripristina_ChiedeConfermaELiberaIlNumero_EsciChiude()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 40)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      ' Starting the entry reserves its number in TABREGB at once. The later restore and exit must
      ' each remove that reservation again.
      Assert.Equal(1L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM TABREGB WHERE tb_numreg = @p0", nNumreg)))
      Digita(frm, 0, frm.pn_dare, 100D)
      ' The queued No answers the first restore's confirmation, so the entry stays new with its
      ' typed row and proposed account. The second restore has nothing queued, and it closes the
      ' entry, hides the body and empties the rows.
      oApp.Answers.Enqueue(DialogResult.No)
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      Assert.Contains(oApp.Messages, Function(m) m.StartsWith("Ripristinare le modifiche"))
      Assert.True(frm.oClePrin.bNew)
      Assert.Equal(10200001, CInt(frm.dsPrin.Tables("PRINOT").Rows(0)!pn_conto))
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      Assert.False(frm.oClePrin.bNew)
      Assert.False(frm.pnCorpo.Visible)
      Assert.Equal(0, frm.dsPrin.Tables("PRINOT").Rows.Count)
      ' This check has no WHERE clause, because the released number was the only reservation and
      ' the whole table must be empty.
      Assert.Equal(0L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM TABREGB")))

      Nuova(frm, 40)
      Digita(frm, 0, frm.pn_dare, 100D)
      ' Exit follows the same pattern: the No keeps the window visible, and the second exit closes
      ' it and frees the number again.
      oApp.Answers.Enqueue(DialogResult.No)
      frm.tlbEsci_ItemClick(frm.tlbEsci, Nothing)
      Assert.True(frm.Visible)
      frm.tlbEsci_ItemClick(frm.tlbEsci, Nothing)
      ' Either disposed or hidden counts as closed.
      Assert.True(frm.IsDisposed Or Not frm.Visible)
      Assert.Equal(0L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM TABREGB")))
   End Sub

   <Fact>
   Public Sub RigheConSequenzaCausale_CancellaRipristinaRigaESaldo()
      ' This adds a third step to causale 40 (account 40000002, Avere, help 'Abbuono attivo') and
      ' makes its sequence mandatory, so the rows follow steps 1, 2, 3 in order.
      oApp.DbExec("INSERT INTO CAUCSET (codditt, cs_codcauc, cs_riga, cs_descr, cs_conto, cs_darave, cs_tipoop, cs_helpriga, cs_tcd) " &
                  "VALUES ('DEMO', 40, 3, 'Abbuono', 40000002, 'A', 0, 'Abbuono attivo', 'S')")
      oApp.DbExec("UPDATE TABCAUC SET tb_seqobbl = 'S' WHERE tb_codcauc = 40")
      Dim frm As FRMCGPRIN = ApriForm()
      Dim grv As NTSGridView = frm.grvContr
      Nuova(frm, 40)
      ' Step 1 proposes 10200001. Leaving it makes step 2 current with 10100001 in Avere and its
      ' help text.
      Dim dr1 As DataRow = Digita(frm, 0, frm.pn_dare, 100D)
      Assert.Equal(10200001, CInt(dr1!pn_conto))
      Dim dr2 As DataRow = grv.NTSGetCurrentDataRow()
      Assert.Equal(10100001, CInt(dr2!pn_conto))
      Assert.Equal("A", dr2!pn_darave.ToString)
      Assert.Equal("Cassa che versa", frm.lbHelp.Text)
      ' Step 2 gets 90 against 100, leaving a gap of 10 for the next step to close.
      Digita(frm, 0, frm.pn_avere, 90D)
      ' the step that balances repeats; F7 moves to the next one
      Dim dr3 As DataRow = grv.NTSGetCurrentDataRow()
      Assert.Equal(2, CInt(dr3!pn_csriga))
      ' The same data row moves on: its pn_csriga goes from 2 to 3, and its account and help
      ' switch to step 3.
      frm.tlbSeqsuccessiva_ItemClick(frm.tlbSeqsuccessiva, Nothing)
      Assert.Equal(3, CInt(dr3!pn_csriga))
      Assert.Equal(40000002, CInt(dr3!pn_conto))
      Assert.Equal("Abbuono attivo", frm.lbHelp.Text)
      grv.FocusedColumn = frm.pn_avere
      grv.SetFocusedValue(10D)
      ' Typing 10 in Avere closes the gap (100 = 90 + 10). TotDarave(False) recomputes edDiff to
      ' 0, and with the mandatory sequence complete the grid stops allowing inserts.
      frm.TotDarave(False)
      Assert.Equal(0D, CDec(frm.edDiff.Text))
      Assert.False(grv.NTSAllowInsert)

      ' a row with later rows of the sequence stays; the last one goes
      grv.FocusedRowHandle = 0
      ' Handle 0 is step 1, which has later rows, so its deletion is refused with a message.
      ' Handle 2 is the last step, so it is deleted and the difference returns to 10.
      frm.tlbRecordCancellaContr_ItemClick(frm.tlbRecordCancellaContr, Nothing)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("occorre cancellare quelle sottostanti"))
      grv.FocusedRowHandle = 2
      frm.tlbRecordCancellaContr_ItemClick(frm.tlbRecordCancellaContr, Nothing)
      Assert.Empty(frm.dsPrin.Tables("PRINOT").Select("pn_csriga = 3"))
      Assert.Equal(10D, CDec(frm.edDiff.Text))
      grv.FocusedRowHandle = 1
      grv.FocusedColumn = frm.pn_avere
      ' Raising step 2 to 100 balances the entry without step 3, so the saved accounts are exactly
      ' 10200001 then 10100001.
      grv.SetFocusedValue(100D)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      Salva(frm, oApp)
      Assert.Equal({10200001, 10100001}, Righe(nNumreg).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!pn_conto)))

      ' reopened: a changed row is put back as stored; the balance of the row's account
      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      ' After reopening, handle 1 is the stored 100 Avere on 10100001. Typing 70 changes only the
      ' grid copy; restoring the row reloads 100, which rebalances the entry.
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      frm.grContr.Focus()
      grv.FocusedRowHandle = 1
      grv.FocusedColumn = frm.pn_avere
      grv.SetFocusedValue(70D)
      Assert.Equal(70D, CDec(grv.NTSGetCurrentDataRow()!pn_avere))
      frm.tlbRecordRipristinaContr_ItemClick(frm.tlbRecordRipristinaContr, Nothing)
      Assert.Equal(100D, CDec(grv.NTSGetCurrentDataRow()!pn_avere))
      Assert.Equal(0D, CDec(frm.edDiff.Text))
      ' The balance is computed for the account of the focused row, 10100001.
      frm.tlbCalcolaSaldo_ItemClick(frm.tlbCalcolaSaldo, Nothing)
      Assert.Equal(-100D, CDec(frm.edSaldo.Text))
   End Sub

   <Fact>
   Public Sub Zoom_CausaleContoEContoDiRigaRiportanoLaScelta()
      Dim frm As FRMCGPRIN = ApriForm()
      frm.tlbNuovo_ItemClick(frm.tlbNuovo, Nothing)
      ' Zoom picks '1' in the lookup opened by the button and returns the codes listed; causale
      ' 9999 must be among them.
      Assert.Contains("9999", Zoom("1", Sub() frm.edCausale.PerformClick()))
      Assert.Equal("1", frm.edCausale.Text)
      ' Validated is raised by hand so the causale is loaded before the account lookup, which is
      ' then limited to codes starting with 11.
      frm.edCausale_Validated(frm.edCausale, EventArgs.Empty)
      ' the header account of a sales causale: customers only
      Dim lConti As List(Of String) = Zoom("11000002", Sub() frm.edConto.PerformClick())
      Assert.True(lConti.All(Function(c) c.StartsWith("11")), String.Join(",", lConti))
      Assert.Equal("11000002", frm.edConto.Text)
      frm.edConto_Validated(frm.edConto, EventArgs.Empty)
      Assert.StartsWith("Bianchi SpA", frm.lbConto.Text)
      ' a journal row: the accounts of the type and ledger the causale step proposes
      Valida(frm.edNumdoc, "5", AddressOf frm.edNumdoc_Validated)
      Valida(frm.edDatdoc, DATREG, AddressOf frm.edDatdoc_Validated)
      frm.grContr.Focus()
      frm.grvContr.FocusedColumn = frm.pn_conto
      Assert.Equal({"40000001", "40000002"}, Zoom("40000002", Sub() frm.tlbZoom_ItemClick(frm.tlbZoom, Nothing)))
      Assert.Equal(40000002, CInt(frm.grvContr.NTSGetCurrentDataRow()!pn_conto))
   End Sub

   <Fact>
   Public Sub SchedaConto_ApreLaGestioneDelContoConIlCodice()
      Dim frm As FRMCGPRIN = ApriForm()
      FatturaVendita(frm, 11000001)
      ' On the header account, the 'OPEN' argument passes the account with VISUALIZZA. Below, the
      ' journal row's account column with empty arguments passes the row account with MODIFICA.
      Dim f As FRMSTANDIN = StandIn(Sub() frm.edConto.NTSRaiseZoomGest(New NTSEventArgs("OPEN", "")))
      Assert.Equal("SytaVan.ZOOMANAGRAC", f.Programma)
      Assert.Equal("DEMO", f.Ditta)
      Assert.Contains("oParam.strPar1 = 11000001", f.Parametri)
      Assert.Contains("oParam.strPar2 = VISUALIZZA", f.Parametri)
      frm.grContr.Focus()
      ' MoveLast reaches the invoice's revenue row, whose account is 40000001.
      frm.grvContr.MoveLast()
      frm.grvContr.FocusedColumn = frm.pn_conto
      f = StandIn(Sub() frm.pn_conto.NTSRaiseZoomGest(New NTSEventArgs("", "")))
      Assert.Equal("SytaVan.ZOOMANAGRAS", f.Programma)
      Assert.Contains("oParam.strPar1 = 40000001", f.Parametri)
      Assert.Contains("oParam.strPar2 = MODIFICA", f.Parametri)
   End Sub

   <Fact>
   Public Sub DichiarazioneDIntentoENote_SalvateConLaRegistrazioneERilette()
      Dim frm As FRMCGPRIN = ApriForm()
      Dim nNumreg As Integer = FatturaVendita(frm, 11000002)
      ' bModDII is already True for this invoice to 11000002 before any dialog is opened.
      Assert.True(frm.oClePrin.bModDII)
      Dim lDich As List(Of String) = Nothing
      ' Each dialog's handler is queued before the button that opens it. The declaration lookup
      ' lists only '1', and OK copies its year and number into oClePrin.
      AlProssimo(Of FRMCGDICH)(Sub(d)
                                  lDich = Zoom("1", Sub() d.edDinumero.PerformClick())
                                  d.cmdOk_Click(d.cmdOk, EventArgs.Empty)
                               End Sub)
      frm.cmdDich_Click(frm.cmdDich, EventArgs.Empty)
      Assert.Equal({"1"}, lDich)
      Assert.Equal(2026, frm.oClePrin.nAnnDic)
      Assert.Equal(1, frm.oClePrin.lNumDic)
      AlProssimo(Of FRMCGPNNO)(Sub(n)
                                  n.edDescr1.Text = "Consegna a magazzino"
                                  n.edDescr3.Text = "Rif. ordine 12"
                                  n.cmdOk_Click(n.cmdOk, EventArgs.Empty)
                               End Sub)
      frm.cmdDescr_Click(frm.cmdDescr, EventArgs.Empty)
      Salva(frm, oApp)
      Dim dr As DataRow = Righe(nNumreg).Rows(0)
      ' The declaration year and number are stored on the journal rows, checked here on the first
      ' one.
      Assert.Equal(2026, CInt(dr!pn_anndic))
      Assert.Equal(1, CInt(dr!pn_numdic))
      Assert.Equal("Rif. ordine 12", oApp.DbScalar("SELECT py_note_3 FROM PNNOTE WHERE py_numreg = @p0", nNumreg))

      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Dim strNota As String = "", strDich As String = ""
      ' After reopening, both dialogs are opened only to read what they show: the declaration as
      ' year/number and the first note line.
      AlProssimo(Of FRMCGDICH)(Sub(d) strDich = d.edDianno.Text & "/" & d.edDinumero.Text)
      frm.cmdDich_Click(frm.cmdDich, EventArgs.Empty)
      AlProssimo(Of FRMCGPNNO)(Sub(n) strNota = n.edDescr1.Text)
      frm.cmdDescr_Click(frm.cmdDescr, EventArgs.Empty)
      Assert.Equal("2026/1", strDich)
      Assert.Equal("Consegna a magazzino", strNota)
   End Sub

   <Theory>
   <InlineData(128, 0, "SytaVan.FRMCIGSPA")>
   <InlineData(0, 128, "SytaVan.FRMCXPRIA")>
   Public Sub ContabilitaAnalitica_PassaLaRigaAlProgrammaDiRipartizione(ByVal nModuli As Integer, ByVal nModuliSup As Integer, ByVal strProgramma As String)
      ' This flags step 1 of causale 40 so its row is handed to another program. Each InlineData
      ' case sets a value in Moduli or in ModuliSup, and each case expects a different program.
      oApp.DbExec("UPDATE CAUCSET SET cs_flci = 'S' WHERE cs_codcauc = 40 AND cs_riga = 1")
      oMenu.Moduli = nModuli : oMenu.ModuliSup = nModuliSup
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 40)
      Digita(frm, 0, frm.pn_dare, 100D)
      ' The first row is 10200001 in Dare for 100. The program receives account, amount and side
      ' 'D', and the entry is marked changed.
      frm.grvContr.FocusedRowHandle = 0
      Dim f As FRMSTANDIN = StandIn(Sub()
                                       frm.cmdCa.Focus()
                                       frm.cmdCa_Click(frm.cmdCa, EventArgs.Empty)
                                    End Sub)
      Assert.Equal(strProgramma, f.Programma)
      Assert.Contains("oParam.strPar1 = 10200001", f.Parametri)
      Assert.Contains("oParam.dPar2 = 100", f.Parametri)
      Assert.Contains("oParam.strPar3 = D", f.Parametri)
      Assert.True(frm.oClePrin.PrinIsChanged)
   End Sub

   <Fact>
   Public Sub AltriProgrammi_RicevonoRegistrazionePartitaDittaEPeriodo()
      Dim frm As FRMCGPRIN = ApriForm()
      Dim nNumreg As Integer = FatturaVendita(frm, 11000001)
      ' The invoice is saved and reopened so its rows have stored registration and row numbers to
      ' pass on.
      Salva(frm, oApp)
      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      ' navigation from the focused journal row
      frm.grContr.Focus()
      frm.grvContr.MoveLast()
      Dim f As FRMSTANDIN = StandIn(Sub() frm.tlbNavigazione_ItemClick(frm.tlbNavigazione, Nothing))
      Assert.Equal("BS__FLDO.CLS__FLDO", f.Programma)
      Dim nRiga As Integer = CInt(frm.grvContr.NTSGetCurrentDataRow()!pn_riga)
      ' The navigation parameter is one ';'-separated string. It holds the registration date, the
      ' registration number padded to nine digits and the row number padded to four.
      Assert.Equal("strParam = APRI; ;0000; ;000000000;000000000;" & DATREG & ";" & nNumreg.ToString("000000000") & ";" & nRiga.ToString("0000") & ";2026; ;000000000;0000;5", f.Parametri(0))
      ' linked objects of an open item: of the row (it has none), of the header
      frm.grContr.Focus()
      ' From the grid, OLE is refused because the focused row has no open-item number. From the
      ' header account field, the header's item is passed in a '§'-separated string.
      frm.tlbOle_ItemClick(frm.tlbOle, Nothing)
      Assert.Contains("Indicare il numero partita prima di gestire gli oggetti OLE", oApp.Messages)
      frm.edConto.Focus()
      f = StandIn(Sub() frm.tlbOle_ItemClick(frm.tlbOle, Nothing))
      Assert.Equal({"BS__AOLE.CLS__AOLE", "strParam = APRI§P§0§11000001§2026§ §7"}, {f.Programma, f.Parametri(0)})
      ' The entry is closed before the remaining hand-offs, which take only company and period
      ' data.
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      f = StandIn(Sub() frm.tlbDatiDitta_ItemClick(frm.tlbDatiDitta, Nothing))
      Assert.Equal({"SytaVan.FRMCGDSDI", "DEMO"}, {f.Programma, f.Ditta})
      f = StandIn(Sub() frm.tlbLiqui_ItemClick(frm.tlbLiqui, Nothing))
      ' The VAT settlement gets company, year and a period value in one ';' string, plus its own
      ' caption.
      Assert.Equal({"BSCGLIQI.CLSCGLIQI", "Liquidazione IVA", "strParam = DEMO;2026;3"}, {f.Programma, f.Caption, f.Parametri(0)})
   End Sub

   <Fact>
   Public Sub Opzioni_IntegrativaRiproponiCausaleValuta_ApplicateERicordateAllaChiusura()
      Dim frm As FRMCGPRIN = ApriForm()
      frm.tlbIntegr.Down = True
      ' The click handler is raised after Down is set, so the form applies the integrative flag to
      ' the new entry.
      frm.tlbIntegr_ItemClick(frm.tlbIntegr, Nothing)
      ' This option is only checked, not clicked; it is read when the save completes.
      frm.tlbRiproponiCausaleNewReg.Checked = True
      Nuova(frm, 9999)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      Digita(frm, 10100001, frm.pn_dare, 50D)
      Digita(frm, 10200001, frm.pn_avere, 50D)
      ' The save goes direct, not through Salva, because bNew is True again afterwards: the option
      ' starts the next entry with the same causale and the next number.
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      ' Both rows carry pn_integr 'S' from the integrative option.
      Assert.Equal({"S", "S"}, Righe(nNumreg).Rows.Cast(Of DataRow).Select(Function(r) r!pn_integr.ToString))
      ' the next entry is started with the same causale
      Assert.True(frm.oClePrin.bNew)
      Assert.Equal("9999", frm.edCausale.Text)
      Assert.Equal(nNumreg + 1, CInt(frm.edNumreg.Text))
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      ' The options are changed just before closing, and closing writes them to SETTINGS under
      ' RECENT.
      frm.tlbValuta.Down = True
      frm.tlbGiroIvaIndAutom.Checked = False
      frm.Close()
      Dim dt As DataTable = oApp.DbQuery("SELECT st_key, st_value FROM SETTINGS WHERE st_bus = 'BSCGPRIN' AND st_section = 'RECENT' ORDER BY st_key")
      ' Keys are read in st_key order; a True option is stored as -1 and a False one as 0.
      Assert.Equal({"GiroAutom=0", "RiproponiCausaleNewReg=-1", "VisValuta=-1"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "=" & r(1).ToString))

      frm = ApriForm()
      ' A new form reads the options back. The currency toggle is down at once, and the
      ' integrative toggle shows once the entry saved with it is opened.
      Assert.True(frm.tlbValuta.Down)
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.True(frm.tlbIntegr.Down)
   End Sub

End Class
