Imports SytaVan.Stubs

''' <summary>Journal entries through FRMCGPRIN: rows without amounts, advances, the opened entry's date, recent codes of a customer/supplier, movement types, the payment-file log.</summary>
Public Class PrimaNotaTests
   Inherits TestBase

   ''' <summary>Account (0 = the proposed one) and amount typed on the focused journal row, then Enter to the grid's new row.</summary>
   Private Shared Sub Digita(ByVal frm As FRMCGPRIN, ByVal nConto As Integer, ByVal col As NTSGridColumn, ByVal dImporto As Decimal)
      ' Focus moves to the contra grid first, so the column and value calls below edit that grid's
      ' focused row. The account cell is handled before the amount column, so the amount goes on
      ' the row the account defines.
      frm.grContr.Focus()
      frm.grvContr.FocusedColumn = frm.pn_conto
      ' An account of 0 keeps the account the form proposed on the row, so only a non-zero code
      ' overwrites the cell.
      If nConto <> 0 Then frm.grvContr.SetFocusedValue(nConto)
      frm.grvContr.FocusedColumn = col
      frm.grvContr.SetFocusedValue(dImporto)
      ' Moving the focus to the grid's new-item row leaves the row just edited, which ends the
      ' edit and opens the next row, as Enter would.
      frm.grvContr.FocusedRowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle
   End Sub

   ''' <summary>A VAT document typed in the header and the VAT grid (code 22 on dImponib); returns its number.</summary>
   Private Shared Function Fattura(ByVal frm As FRMCGPRIN, ByVal nCausale As Integer, ByVal nConto As Integer, ByVal dImponib As Decimal) As Integer
      ' The document number is fixed at 7. The total is the taxable amount plus 22%, so that
      ' header and VAT row agree: 200 gives a total of 244 and a VAT row of code 22 on 200.
      Nuova(frm, nCausale)
      Documento(frm, 7, nConto, dImponib * 1.22D)
      IvaDigitata(frm, 22, dImponib)
      ' The number is read from the header after Nuova and the typing, so it is the number the new
      ' registration will be saved under.
      Return CInt(frm.edNumreg.Text)
   End Function

   Private Function Righe(ByVal nNumreg As Integer) As DataTable
      ' Rows come back in pn_riga order, so the tests can compare account sequences position by
      ' position. Only rows of company DEMO are read.
      Return oApp.DbQuery("SELECT * FROM PRINOT WHERE codditt = 'DEMO' AND pn_numreg = @p0 ORDER BY pn_riga", nNumreg)
   End Function

   ''' <summary>Stored rows of registration nNumreg of dtDat: account, side, amount, open item.</summary>
   Private Sub Registra(ByVal dtDat As String, ByVal nNumreg As Integer, ByVal nCausale As Integer, ByVal ParamArray oRighe() As Object)
      ' oRighe is flat, in groups of four per row: account, side ("D" or anything else), amount
      ' and open-item number. Stepping by 4 walks the groups, and i \ 4 + 1 numbers the rows from
      ' 1. A length that is not a multiple of 4 indexes past the end.
      For i As Integer = 0 To oRighe.Length - 1 Step 4
         Dim dImp As Decimal = CDec(oRighe(i + 2))
         ' A "D" side puts the amount in pn_dare with a positive pn_importo; any other side puts
         ' it in pn_avere with a negative pn_importo. For example, (11000001, "A", 61, 87) stores
         ' dare 0, avere 61, importo -61 and open item 87. Both years are fixed at 2026 and
         ' pn_partite at 'S'.
         oApp.DbExec("INSERT INTO PRINOT (codditt, pn_datreg, pn_numreg, pn_riga, pn_escomp, pn_causale, pn_conto, pn_darave, pn_dare, pn_avere, pn_importo, pn_annpar, pn_numpar, pn_partite) " &
                     "VALUES ('DEMO', @p0, @p1, @p2, 2026, @p3, @p4, @p5, @p6, @p7, @p8, 2026, @p9, 'S')", CDate(dtDat), nNumreg, i \ 4 + 1, nCausale, oRighe(i),
                     oRighe(i + 1), If(CStr(oRighe(i + 1)) = "D", dImp, 0D), If(CStr(oRighe(i + 1)) = "D", 0D, dImp), If(CStr(oRighe(i + 1)) = "D", dImp, -dImp), oRighe(i + 3))
      Next
   End Sub

   <Fact>
   Public Sub RigheSenzaImporto_NonSalvate_RegistrazioneSenzaRigheRifiutata()
      ' The invoice is 200 plus VAT to 11000002. A single amount of 200 is typed on the row the
      ' form proposes, and after saving only the customer, VAT and revenue rows are stored, in
      ' that order.
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Dim nNumreg As Integer = Fattura(frm, 1, 11000002, 200D)
      Digita(frm, 0, frm.pn_avere, 200D)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.Equal({11000002, 24000001, 40000001}, Righe(nNumreg).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!pn_conto)))
      ' A new entry with causale 40 and no rows typed must be refused on save with its message.
      ' bNew stays true, so the form is still holding an unsaved new entry.
      Nuova(frm, 40)
      frm.grContr.Focus()
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.Contains("La registrazione non contiene righe", oApp.Messages)
      Assert.True(frm.oClePrin.bNew)
   End Sub

   <Fact>
   Public Sub CompensaAcconti_DallaRigaVuota_SenzaErrori()
      ' The two earlier registrations give customer 11000001 two credits: 61 on open item 87 and
      ' 100 on open item 88. Each is balanced by a debit, and these are the advances the
      ' compensation has to find.
      Registra("01/02/2026", 900, 2, 11000001, "A", 61D, 87, 40000001, "D", 61D, 0)
      Registra("02/02/2026", 901, 9999, 11000001, "A", 100D, 88, 10200001, "D", 100D, 0)
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Fattura(frm, 1, 11000001, 200D)
      Digita(frm, 0, frm.pn_avere, 200D)
      ' The handler is queued before the toolbar click that opens the due-date manager. It expects
      ' both advances listed, ticks every row and confirms.
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  Assert.Equal(2, f.dtScad.Rows.Count)
                                  For Each dr As DataRow In f.dtScad.Rows
                                     dr!sc_flsaldato = "S"
                                  Next
                                  f.Conferma()
                               End Sub)
      ' This runs while the focus is on the empty new row Digita left, which is the case the test
      ' name covers.
      frm.tlbCompensaAcconti_ItemClick(frm.tlbCompensaAcconti, Nothing)
      Assert.Empty(oApp.Messages)
      ' Each ticked advance must come back as a debit on the customer: 61 + 100 = 161. Open item 7
      ' is excluded because it belongs to the invoice's own customer row.
      Assert.Equal(161D, frm.dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_conto = 11000001 AND pn_numpar <> 7").Sum(Function(r) CDec(r!pn_dare)))
   End Sub

   <Fact>
   Public Sub Apri_LaTestataMostraLaDataDellaRegistrazione()
      ' Registration 3 is stored on 10/06/2026, while the header below is given 20/06.
      Registra("10/06/2026", 3, 40, 10200001, "D", 50D, 0, 10100001, "A", 50D, 0)
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      frm.edDatreg.Text = "20/06/2026"
      frm.edNumreg.Text = "3"
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.True(frm.oClePrin.bOpen)
      ' The registration is found by its number despite the different typed date, and opening it
      ' puts the stored date back into the header.
      Assert.Equal("10/06/2026", frm.edDatreg.Text)
   End Sub

   <Fact>
   Public Sub ZoomRecentiCliFor_CodiciIvaEContiDelleSueRegistrazioni()
      ' On the same day, registration 901 is on supplier 20000001, with accounts 30000001 and
      ' 14000001 and VAT codes 4 and 22. Registration 902 is on a customer, with code 10. The
      ' lookups must offer only what belongs to 901.
      Registra("01/02/2026", 901, 11, 20000001, "A", 104D, 1, 30000001, "D", 100D, 0, 14000001, "D", 4D, 0)
      Registra("01/02/2026", 902, 1, 11000001, "D", 110D, 1, 40000001, "A", 100D, 0, 24000001, "A", 10D, 0)
      oApp.DbExec("INSERT INTO MOVIVA (codditt, mi_datreg, mi_numreg, mi_riga, mi_codiva) VALUES ('DEMO', '2026-02-01 00:00:00', 901, 1, 4), " &
                  "('DEMO', '2026-02-01 00:00:00', 901, 2, 22), ('DEMO', '2026-02-01 00:00:00', 902, 1, 10)")
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Fattura(frm, 11, 20000001, 100D)
      frm.grIva.Focus()
      frm.grvIva.FocusedColumn = frm.MI_CODIVA
      ' Zoom (from TestBase) returns the codes listed and picks "4". Sorting by length makes the
      ' check independent of the list's order, and code 10 must not appear. The pick must land in
      ' the focused VAT row, as the next line checks.
      Assert.Equal({"22", "4"}, Zoom("4", Sub() frm.tlbZoomCodiciIvaCliFor_ItemClick(frm.tlbZoomCodiciIvaCliFor, Nothing)).OrderByDescending(Function(s) s.Length))
      Assert.Equal(4, CInt(frm.grvIva.NTSGetCurrentDataRow()!mi_codiva))
      frm.grContr.Focus()
      frm.grvContr.FocusedColumn = frm.pn_conto
      ' The accounts offered are those of the supplier's registration other than the supplier
      ' itself. Sorting makes the comparison order-free.
      Assert.Equal({"14000001", "30000001"}, Zoom("30000001", Sub() frm.tlbZoomSottocontiCliFor_ItemClick(frm.tlbZoomSottocontiCliFor, Nothing)).OrderBy(Function(s) s))
   End Sub

   <Fact>
   Public Sub FatturaConRitenuta_LaRigaFornitoreHaIlTipoMovimentoDellaCausale()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Dim nNumreg As Integer = Fattura(frm, 21, 20000032, 1000D)
      ' With causale 21 on supplier 20000032, leaving the VAT grid opens the withholding dialog.
      ' The dialog is confirmed as proposed, and the handler is queued before the cost row of 1000
      ' is typed.
      AlProssimo(Of FRMCGPEFT)(Sub(d) d.cmdOk.PerformClick())
      Digita(frm, 30000002, frm.pn_dare, 1000D)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      ' On failure, the form's messages are put into the assertion text.
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      ' The supplier's stored row must carry pn_tipmovr 1, the movement type taken from causale
      ' 21.
      Assert.Equal(1, CInt(Righe(nNumreg).Select("pn_conto = 20000032")(0)!pn_tipmovr))
   End Sub

   <Fact>
   Public Sub FileBancoposta_IlLogSiVedeELaSelezioneProsegue()
      ' The customer's open item 15 holds 1220, with one due date of 610 for instalment 1. The two
      ' file lines are given as they stand.
      Registra(DATREG, 900, 1, 11000001, "D", 1220D, 15, 40000001, "A", 1220D, 0)
      oApp.DbExec("INSERT INTO SCADEN (codditt, sc_conto, sc_annpar, sc_numpar, sc_numrata, sc_datsca, sc_importo) VALUES ('DEMO', 11000001, 2026, 15, 1, '2026-04-09 00:00:00', 610)")
      Dim strFile As String = IO.Path.Combine(strDir, "BancoPosta.txt")
      IO.File.WriteAllLines(strFile, {"0000123456782604158960000061000202600000001500141", "0000123456782604158960000061000202600000001500949"})
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Nuova(frm, 30)
      frm.grContr.Focus()
      ' The handlers are queued in the order the dialogs open: the file picker first, then the
      ' due-date manager with bank 10200001 as the counter-account.
      AlProssimo(Of FRMCGFILE)(Sub(f)
                                  f.edFile.Text = strFile
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  f.edCassa.Text = "10200001"
                                  f.Conferma()
                               End Sub)
      frm.tlbScadBancoposta_ItemClick(frm.tlbScadBancoposta, Nothing)
      ' The unmatched second line must surface among the messages. The selection still goes on, so
      ' the first line's 610 is booked as a debit on the bank.
      Assert.Contains(oApp.Messages, Function(m) m.Contains("Riga 2: nessuna scadenza aperta"))
      Assert.Equal(610D, frm.dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_conto = 10200001").Sum(Function(r) CDec(r!pn_dare)))
   End Sub

End Class
