Imports SytaVan.Stubs

''' <summary>Due dates, payments from due dates and open items through FRMCGPRIN and the dialogs it opens.</summary>
Public Class ScadenzeTests
   Inherits TestBase

   ''' <summary>
   ''' The customer and bank accounts used by every test in the class.
   ''' </summary>
   Private Const CLIENTE As Integer = 11000001
   Private Const BANCA As Integer = 10200001

   ''' <summary>Sales invoice nNumdoc (open item 2026/nNumdoc) of 1220 (1000 + VAT 22%) to CLIENTE, who pays by bank transfer at 30/60 days; saved when bSalva.</summary>
   Private Function Fattura(ByVal frm As FRMCGPRIN, ByVal nNumdoc As Integer, Optional ByVal bSalva As Boolean = True) As Integer
      ' The document total of 1220 splits as a VAT row of 22% on 1000 and a revenue row of 1000.
      ' The number is read before any save.
      Nuova(frm, 1)
      Documento(frm, nNumdoc, CLIENTE, 1220D)
      RigaIva(frm, 22, 1000D)
      Riga(frm, 0, 0, 1000D)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      If bSalva Then Salva(frm)
      Return nNumreg
   End Function

   Private Sub Salva(ByVal frm As FRMCGPRIN)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      ' The save is taken as done only if the form is in neither the new nor the open state; the
      ' messages go into the failure text.
      Assert.False(frm.oClePrin.bNew Or frm.oClePrin.bOpen, String.Join(" | ", oApp.Messages))
   End Sub

   Private Function Scadenze(ByVal nNumpar As Integer) As DataTable
      ' Ordered by instalment, so index 0 is instalment 1.
      Return oApp.DbQuery("SELECT * FROM SCADEN WHERE codditt = 'DEMO' AND sc_conto = @p0 AND sc_numpar = @p1 ORDER BY sc_numrata", CLIENTE, nNumpar)
   End Function

   Private Function Saldo(ByVal nConto As Integer, ByVal nNumpar As Integer) As Decimal
      ' Rounded to cents so it compares with amounts such as 610. If no row matches, SUM gives
      ' NULL and CDec fails on it.
      Return CDec(oApp.DbScalar("SELECT ROUND(SUM(pn_dare - pn_avere), 2) FROM PRINOT WHERE pn_conto = @p0 AND pn_numpar = @p1", nConto, nNumpar))
   End Function

   ''' <summary>Rows of the open registration on an account: +debit / -credit.</summary>
   Private Shared Function Importo(ByVal frm As FRMCGPRIN, ByVal nConto As Integer) As Decimal
      ' Rows are those numbered from 1; a debit counts as positive and a credit as negative, so a
      ' credit of 610 gives -610.
      Return frm.dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_conto = " & nConto).Sum(Function(r) CDec(r!pn_dare) - CDec(r!pn_avere))
   End Function

   ''' <summary>In the due-date manager (selection): ticks the due dates of the instalments given (none = keep the ticks), bank account, confirm.</summary>
   Private Sub SelezionaInGestore(ByVal ParamArray nRate() As Integer)
      ' The manager must be in selection mode. Given instalments, each row is ticked "S" or
      ' cleared "N" by membership; with none, the ticks it proposed stay. The bank is always
      ' BANCA.
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  Assert.True(f.bSelezione)
                                  For Each dr As DataRow In f.dtScad.Rows
                                     If nRate.Length > 0 Then dr!sc_flsaldato = If(nRate.Contains(CInt(dr!sc_numrata)), "S", "N")
                                  Next
                                  f.edCassa.Text = BANCA.ToString
                                  f.Conferma()
                               End Sub)
   End Sub

   <Fact>
   Public Sub Fattura3060_SalvataConDueScadenze_RateModificabiliDaScadenze()
      Dim frm As FRMCGPRIN = ApriForm()
      ' The invoice of 1220 is split into two instalments of 610, due a month apart, with payment
      ' type 5.
      Dim nNumreg As Integer = Fattura(frm, 15)
      Dim dt As DataTable = Scadenze(15)
      Assert.Equal(2, dt.Rows.Count)
      Assert.Equal(New Date(2026, 4, 9), CDate(dt.Rows(0)!sc_datsca))
      Assert.Equal(New Date(2026, 5, 9), CDate(dt.Rows(1)!sc_datsca))
      Assert.Equal({610D, 610D}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDec(r!sc_importo)).ToArray)
      Assert.Equal(5, CInt(dt.Rows(0)!sc_tippaga))

      ' the schedule of the opened invoice, changed in the manager and saved with it
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.Equal("2", frm.edCodpaga.Text)
      ' The handler is queued before cmdScadenze. The manager is not in selection mode here, and
      ' its two instalments are changed to 1000 and 220, still adding up to 1220.
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  Assert.False(f.bSelezione)
                                  Assert.Equal(2, f.dtScad.Rows.Count)
                                  f.dtScad.Rows(0)!sc_importo = 1000D
                                  f.dtScad.Rows(1)!sc_importo = 220D
                                  f.Conferma()
                               End Sub)
      frm.edTotdoc.Focus()
      ' The last focused control is set along with the focus, so the button sees the totals field
      ' as where it was pressed.
      frm.NTSLastControlFocussed = frm.edTotdoc
      frm.cmdScadenze_Click(frm.cmdScadenze, EventArgs.Empty)
      Salva(frm)
      Assert.Equal({1000D, 220D}, Scadenze(15).Rows.Cast(Of DataRow).Select(Function(r) CDec(r!sc_importo)).ToArray)
   End Sub

   <Fact>
   Public Sub Incasso_SelezionaScadenze_SaldaLaPrimaEIlPartitarioMostraIlResiduo_CancellandoloLaRiapre()
      Dim frm As FRMCGPRIN = ApriForm()
      Fattura(frm, 15)
      Nuova(frm, 30)
      ' The customer row is added without amounts; the selection fills in the amounts.
      Riga(frm, CLIENTE, 0, 0)
      ' Only instalment 1 is ticked, so the customer gets a credit of 610 and the bank a debit of
      ' 610.
      SelezionaInGestore(1)
      frm.tlbSelezScad_ItemClick(frm.tlbSelezScad, Nothing)
      Assert.Equal(-610D, Importo(frm, CLIENTE))
      Assert.Equal(610D, Importo(frm, BANCA))
      Dim nIncasso As Integer = CInt(frm.edNumreg.Text)
      Salva(frm)
      Dim dt As DataTable = Scadenze(15)
      Assert.Equal("S", dt.Rows(0)!sc_flsaldato.ToString)
      ' After saving, instalment 1 is flagged paid and points at the collection's number, while
      ' instalment 2 stays open.
      Assert.Equal(nIncasso, CInt(dt.Rows(0)!sc_rgsaldato))
      Assert.Equal("N", dt.Rows(1)!sc_flsaldato.ToString)

      ' the open-item lookup on the row shows the residual and links it
      Nuova(frm, 30)
      Dim dr As DataRow = Riga(frm, CLIENTE, 0, 0)
      frm.grvContr.FocusedColumn = frm.pn_numpar
      Dim dResiduo As Decimal = 0
      ' The first zoom row is read for its residual: 1220 - 610 = 610. Confirming writes open item
      ' 15 and a credit of 610 on the row.
      AlProssimo(Of FRMZOOM)(Sub(f)
                                dResiduo = CDec(CType(f.grZoom.Rows(0).DataBoundItem, DataRowView)!Residuo)
                                f.cmdOk.PerformClick()
                             End Sub)
      frm.tlbZoom_ItemClick(frm.tlbZoom, Nothing)
      Assert.Equal(610D, dResiduo)
      Assert.Equal(15, CInt(dr!pn_numpar))
      Assert.Equal(610D, CDec(dr!pn_avere))
      ' Ripristina drops the unsaved entry before the earlier collection is reopened.
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)

      ' deleting the collection opens the due date again
      frm.edNumreg.Text = nIncasso.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      ' Deleting the collection clears the paid flag of instalment 1, and the open item returns to
      ' 1220.
      frm.tlbCancella_ItemClick(frm.tlbCancella, Nothing)
      Assert.Equal("N", Scadenze(15).Rows(0)!sc_flsaldato.ToString)
      Assert.Equal(1220D, Saldo(CLIENTE, 15))
   End Sub

   <Fact>
   Public Sub NuovoDaScadenze_SenzaConto_ProponeTutteLeScadenzeEFaLIncasso()
      Dim frm As FRMCGPRIN = ApriForm()
      Fattura(frm, 15)
      Dim strProgramma As String = ""
      ' Two handlers are queued: the hand-off to FRMCGSESC, then the manager. In the manager only
      ' instalment 2 is ticked, and bank, causale 30 and a description are given.
      AlProssimo(Of FRMSTANDIN)(Sub(f) strProgramma = f.Programma)
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  Assert.Equal(2, f.dtScad.Rows.Count)
                                  f.dtScad.Rows(1)!sc_flsaldato = "S"
                                  f.edCassa.Text = BANCA.ToString
                                  f.edCausale.Text = "30"
                                  f.edDescr.Text = "Incasso Rossi"
                                  f.Conferma()
                               End Sub)
      frm.tlbNuovoScad_ItemClick(frm.tlbNuovoScad, Nothing)
      Assert.Equal("SytaVan.FRMCGSESC", strProgramma)
      ' The collection is written straight to the database: two rows with causale 30 and a
      ' description. The customer balance drops to 610, and only instalment 2 is flagged.
      Assert.Equal(2L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM PRINOT WHERE pn_causale = 30 AND pn_descr <> ''")))
      Assert.Equal(610D, Saldo(CLIENTE, 15))
      Assert.Equal("N S", String.Join(" ", Scadenze(15).Rows.Cast(Of DataRow).Select(Function(r) r!sc_flsaldato.ToString)))
   End Sub

   <Fact>
   Public Sub Distinta_F5SulNumeroRiportaLaDistinta_LeSueScadenzeSonoSaldate()
      Dim frm As FRMCGPRIN = ApriForm()
      Fattura(frm, 15)
      ' Instalment 2 is put in distinta 2026/3, which the F5 zoom on the number is expected to
      ' offer.
      oApp.DbExec("UPDATE SCADEN SET sc_anndist = 2026, sc_numdist = 3 WHERE sc_numrata = 2")
      Nuova(frm, 30)
      Riga(frm, 0, 0, 0)
      AlProssimo(Of FRMCGSEDI)(Sub(f)
                                  ' Payment type 5 is the invoice's own. Within this handler the
                                  ' zoom is queued just before f.Zoom, and confirming its first
                                  ' row fills in number 3.
                                  f.cbTipopag.SelectedValue = 5
                                  f.edAnno.Text = "2026"
                                  f.edNumero.Focus()
                                  AlProssimo(Of FRMZOOM)(Sub(z) z.cmdOk.PerformClick())
                                  f.Zoom()
                                  Assert.Equal("3", f.edNumero.Text)
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      ' Without arguments, the manager keeps the ticks the distinta selection proposed.
      SelezionaInGestore()
      frm.tlbSelezScadDist_ItemClick(frm.tlbSelezScadDist, Nothing)
      Assert.Equal(610D, Importo(frm, BANCA))
      Salva(frm)
      ' Only the distinta's instalment, number 2, ends up flagged paid.
      Assert.Equal("N S", String.Join(" ", Scadenze(15).Rows.Cast(Of DataRow).Select(Function(r) r!sc_flsaldato.ToString)))
   End Sub

   <Fact>
   Public Sub EsitiRiba_SaldaLeScadenzeDellaDistintaSullaBancaDiPresentazione()
      Dim frm As FRMCGPRIN = ApriForm()
      Fattura(frm, 15)
      ' Instalment 1 becomes a Riba in distinta 2026/7 on bank 1 and is already flagged paid, so
      ' the selection has to find it despite the flag.
      oApp.DbExec("UPDATE SCADEN SET sc_tippaga = 2, sc_anndist = 2026, sc_numdist = 7, sc_flsaldato = 'S', sc_codbanc = 1 WHERE sc_numrata = 1")
      Nuova(frm, 30)
      Riga(frm, 0, 0, 0)
      AlProssimo(Of FRMCGSEDI)(Sub(f)
                                  f.edAnno.Text = "2026"
                                  f.edNumero.Text = "7"
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      frm.tlbSelezScadDistRiba_ItemClick(frm.tlbSelezScadDistRiba, Nothing)
      Assert.Equal(-610D, Importo(frm, CLIENTE))
      Assert.Equal(610D, Importo(frm, BANCA))
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      Salva(frm)
      ' Saving records this registration on instalment 1 and leaves the open item at 610.
      Assert.Equal(nNumreg, CInt(Scadenze(15).Rows(0)!sc_rgsaldato))
      Assert.Equal(610D, Saldo(CLIENTE, 15))
   End Sub

   <Theory>
   <InlineData("BancoPosta", "0000123456782604158960000061000202600000001500141", "0000123456782604158960000061000202600000001500949")>
   <InlineData("MAV", "202600000001500161504260000000061000", "202600000001500901504260000000061000")>
   <InlineData("PVR", "0020100016280000000000202600000001500160000061000000000000026041526041526041600000000000000000000000",
               "0020100016280000000000202600000001500900000061000000000000026041526041526041600000000000000000000000")>
   Public Sub FilePagamenti_SaldaLaScadenzaCitata_LaRigaNonAbbinataVaNelLog(ByVal strTipo As String, ByVal strRiga As String, ByVal strRigaErrata As String)
      Dim frm As FRMCGPRIN = ApriForm()
      Fattura(frm, 15)
      Dim strFile As String = IO.Path.Combine(strDir, strTipo & ".txt")
      ' The same two-line file is written for each format; the first line must match an open due
      ' date and the second must not.
      IO.File.WriteAllLines(strFile, {strRiga, strRigaErrata})
      Nuova(frm, 30)
      Riga(frm, 0, 0, 0)
      AlProssimo(Of FRMCGFILE)(Sub(f)
                                  f.edFile.Text = strFile
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      SelezionaInGestore()
      Select Case strTipo
         Case "BancoPosta"
            ' Only the BancoPosta job asks a question here, and the queued No answers it; its
            ' message must mention the log file.
            oApp.Answers.Enqueue(DialogResult.No)
            frm.tlbScadBancoposta_ItemClick(frm.tlbScadBancoposta, Nothing)
            Assert.Contains(oApp.Messages, Function(m) m.Contains("file di log"))
         Case "MAV" : frm.tlbScadMav_ItemClick(frm.tlbScadMav, Nothing)
         Case Else : frm.tlbScadPVR_ItemClick(frm.tlbScadPVR, Nothing)
      End Select
      Assert.Equal(610D, Importo(frm, BANCA))
      ' Each format must set the error flag and write a log. The log names only the second line,
      ' for instalment 9 of open item 15.
      Assert.True(frm.oClePrin.LogError)
      Dim strLog As String = IO.File.ReadAllText(frm.oClePrin.LogFileName)
      Assert.Contains("Riga 2: nessuna scadenza aperta per anno 2026, partita 15, rata 9", strLog)
      Assert.DoesNotContain("Riga 1", strLog)
      Salva(frm)
      ' Only instalment 1, matched by the first line, is flagged paid after saving.
      Assert.Equal("S N", String.Join(" ", Scadenze(15).Rows.Cast(Of DataRow).Select(Function(r) r!sc_flsaldato.ToString)))
   End Sub

   <Fact>
   Public Sub CompensaAcconti_LAnticipoChiudeSullaFatturaCheHaRateSulResiduo()
      ' The advance is a 300 credit on customer open item 90, balanced by a bank debit with no
      ' open item.
      oApp.DbExec("INSERT INTO PRINOT (codditt, pn_datreg, pn_numreg, pn_riga, pn_escomp, pn_causale, pn_conto, pn_darave, pn_dare, pn_avere, pn_importo, pn_annpar, pn_numpar, pn_partite) " &
                  "VALUES ('DEMO', '2026-02-01 00:00:00', 900, 1, 2026, 9999, @p0, 'A', 0, 300, -300, 2026, 90, 'S'), " &
                  "('DEMO', '2026-02-01 00:00:00', 900, 2, 2026, 9999, @p1, 'D', 300, 0, 300, 0, 0, 'N')", CLIENTE, BANCA)
      Dim frm As FRMCGPRIN = ApriForm()
      ' The invoice is left unsaved, so the compensation goes into it. The manager lists the
      ' single advance, which is ticked.
      Fattura(frm, 16, False)
      AlProssimo(Of FRMCGHLSC)(Sub(f)
                                  Assert.Equal(1, f.dtScad.Rows.Count)
                                  f.dtScad.Rows(0)!sc_flsaldato = "S"
                                  f.Conferma()
                               End Sub)
      frm.tlbCompensaAcconti_ItemClick(frm.tlbCompensaAcconti, Nothing)
      Salva(frm)
      ' The failure text adds the messages and a dump of every PRINOT row.
      Assert.True(0D = Saldo(CLIENTE, 90), String.Join(" | ", oApp.Messages) & oApp.DbQuery("SELECT group_concat(pn_conto || ':' || pn_dare || '/' || pn_avere || ' p' || pn_numpar, '; ') FROM PRINOT").Rows(0)(0).ToString)
      ' The advance closes to 0, and invoice 16 is left with 1220 - 300 = 920, split into two
      ' instalments of 460.
      Assert.Equal(920D, Saldo(CLIENTE, 16))
      Assert.Equal({460D, 460D}, Scadenze(16).Rows.Cast(Of DataRow).Select(Function(r) CDec(r!sc_importo)).ToArray)
   End Sub

   <Fact>
   Public Sub Stanziamenti_LoZoomCollegaLaPartitaDiCompetenzaEnePropoLImporto()
      ' Two credit entries sit on 20000002: open item 5 of 500 with a period of competence, and
      ' open item 6 of 80 without one.
      oApp.DbExec("INSERT INTO PRINOT (codditt, pn_datreg, pn_numreg, pn_riga, pn_escomp, pn_causale, pn_conto, pn_darave, pn_dare, pn_avere, pn_importo, pn_annpar, pn_numpar, pn_datini, pn_datfin) " &
                  "VALUES ('DEMO', '2026-01-31 00:00:00', 901, 1, 2026, 9999, 20000002, 'A', 0, 500, -500, 2026, 5, '2026-01-01 00:00:00', '2026-01-31 00:00:00'), " &
                  "('DEMO', '2026-01-31 00:00:00', 902, 1, 2026, 9999, 20000002, 'A', 0, 80, -80, 2026, 6, NULL, NULL)")
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 9999)
      Dim dr As DataRow = Riga(frm, 20000002, 0, 0)
      Dim nRighe As Integer = 0
      AlProssimo(Of FRMZOOM)(Sub(f)
                                nRighe = f.grZoom.Rows.Count
                                f.cmdOk.PerformClick()
                             End Sub)
      frm.tlbZoomStanziamenti_ItemClick(frm.tlbZoomStanziamenti, Nothing)
      ' Only the entry with a period is listed. Its open item 5 is linked, and its 500 is proposed
      ' on the debit side.
      Assert.Equal(1, nRighe)
      Assert.Equal(5, CInt(dr!pn_numpar))
      Assert.Equal(500D, CDec(dr!pn_dare))
   End Sub

   <Fact>
   Public Sub ImportPVR_CompilaFornitoreValutaETotale_IdentificativoErratoRifiutato()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 11)
      ' Currency mode is switched on, so the import fills the amount both in currency and
      ' converted.
      frm.tlbValuta.Down = True
      ' The queued answer stands for the identifier the job asks for. This first one must be
      ' refused with a message, leaving no customer or supplier account set.
      oApp.Answers.Enqueue("0100001220009>000000000020260000000770013+ 010001628>")
      frm.tlbPVR_ItemClick(frm.tlbPVR, Nothing)
      Assert.Contains(oApp.Messages, Function(m) m.StartsWith("Identificativo PVR non valido"))
      Assert.Equal(0, frm.oClePrin.lContoCF)
      ' The second identifier differs in one character and is accepted: supplier 20000050,
      ' currency 2, 1220 in currency. The converted total of 1297.87 is consistent with 1220 /
      ' 0.94, at rate 0.94.
      oApp.Answers.Enqueue("0100001220001>000000000020260000000770013+ 010001628>")
      frm.tlbPVR_ItemClick(frm.tlbPVR, Nothing)
      Assert.Equal("20000050", frm.edConto.Text)
      Assert.Equal("2", frm.edValuta.Text)
      Assert.Equal(1220D, CDec(frm.edTotdocv.Text))
      Assert.Equal(1297.87D, CDec(frm.edTotdoc.Text))
      Assert.Equal(1297.87D, frm.oClePrin.dTotDoc)
      Assert.Equal(0.94D, frm.oClePrin.dCambio)
   End Sub

End Class
