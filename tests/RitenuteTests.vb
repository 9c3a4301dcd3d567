Imports DevExpress.XtraGrid

''' <summary>Withholding tax, professionals and deferred VAT (FRMCGPEFT, FRMCGPRFT, FRMCGHPRF) through FRMCGPRIN, behind the licence.</summary>
Public Class RitenuteTests
   Inherits TestBase

   ''' <summary>
   ''' Holds the first exception raised inside a dialog handler, so that Verifica can rethrow it on
   ''' the test's own path. Later failures are dropped, and xUnit's new instance per test starts it
   ''' empty.
   ''' </summary>
   Private errDialogo As Exception

   ''' <summary>Acts on the next dialog of type T; a failed check inside it is kept for Verifica and the dialog is dropped.</summary>
   Private Sub AlDialogo(Of T As Form)(ByVal action As Action(Of T))
      ' A failing check inside the dialog is recorded instead of propagating. The dialog is then
      ' disposed, which closes it, so the form that opened it can carry on.
      AlProssimo(Of T)(Sub(f)
                          Try
                             action(f)
                          Catch ex As Exception
                             If errDialogo Is Nothing Then errDialogo = ex
                             f.Dispose()
                          End Try
                       End Sub)
   End Sub

   Private Sub Verifica()
      ' The dialog's message is prefixed and the original is kept as the inner exception. Callers
      ' run this right after each action that may have opened a dialog.
      If errDialogo IsNot Nothing Then Throw New Exception("Nel dialogo: " & errDialogo.Message, errDialogo)
   End Sub

   ''' <summary>A VAT document of taxable amount dImponib at 22%: header, VAT row, then the VAT grid is left (where the dialogs of the area open).</summary>
   Private Shared Sub Fattura(ByVal frm As FRMCGPRIN, ByVal nCausale As Integer, ByVal nConto As Integer, ByVal dImponib As Decimal)
      Nuova(frm, nCausale)
      ' The document number is 5, and the total is taxable plus 22%: 1000 gives 1220. Leaving the
      ' VAT grid is what opens the withholding and professional dialogs, so their handlers must be
      ' queued before Fattura is called.
      Documento(frm, 5, nConto, dImponib * 1.22D)
      RigaIva(frm, 22, dImponib)
   End Sub

   ''' <summary>A row typed in the grid (the form proposes it from the causale): account, chronological movement, amount; then the next row.</summary>
   Private Shared Sub Digita(ByVal frm As FRMCGPRIN, ByVal nConto As Integer, ByVal col As NTSGridColumn, ByVal dImporto As Decimal, Optional ByVal nMovcron As Integer = 0)
      ' Unlike the helper of the same name in PrimaNotaTests, the account is always written, even
      ' 0.
      Dim grv As NTSGridView = frm.grvContr
      frm.grContr.Focus()
      grv.FocusedColumn = frm.pn_conto
      grv.SetFocusedValue(nConto)
      ' The colon puts both statements under the If, so the movement column is focused and filled
      ' only when nMovcron is not zero, and always before the amount.
      If nMovcron <> 0 Then grv.FocusedColumn = frm.pn_movcron : grv.SetFocusedValue(nMovcron)
      grv.FocusedColumn = col
      grv.SetFocusedValue(dImporto)
      ' Leaving for the new-item row ends the edit of the typed row; the dialogs tied to a row can
      ' open here.
      grv.FocusedRowHandle = GridControl.NewItemRowHandle
   End Sub

   ''' <summary>The button "Prof/Rit/Cesp" on the amount of row nHandle of the grid.</summary>
   Private Shared Sub ProfRitCesp(ByVal frm As FRMCGPRIN, ByVal nHandle As Integer, ByVal col As NTSGridColumn)
      ' The row and column are focused before the click, so the button acts on that cell. The
      ' tests pass handle 0, the first row, with its credit column.
      frm.grContr.Focus()
      frm.grvContr.FocusedRowHandle = nHandle
      frm.grvContr.FocusedColumn = col
      frm.cmdProfRitCesp_Click(frm.cmdProfRitCesp, EventArgs.Empty)
   End Sub

   Private Function Salva(ByVal frm As FRMCGPRIN) As Integer
      ' Verifica runs first, so a failed check inside a dialog is reported ahead of any save error
      ' it may cause.
      Verifica()
      ' The number is read before the click, so the value returned is the one the saved
      ' registration carried.
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Return nNumreg
   End Function

   Private Sub Riapri(ByVal frm As FRMCGPRIN, ByVal nNumreg As Integer)
      ' Reopening always uses DATREG together with the number, and a failure to open puts the
      ' form's messages into the assertion.
      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.True(frm.oClePrin.bOpen, String.Join(" | ", oApp.Messages))
   End Sub

   Private Function Db(ByVal strSql As String, ByVal ParamArray oPar() As Object) As DataRow
      Dim dt As DataTable = oApp.DbQuery(strSql, oPar)
      ' Returns the first row, or Nothing when the query finds none, so a deleted record can be
      ' checked with Assert.Null.
      Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
   End Function

   ''' <summary>Writes the text of a bound field of a dialog into its row, as leaving the field does.</summary>
   Private Shared Sub Scrivi(ByVal ed As Control, ByVal strText As String)
      ed.Text = strText
      ' Setting Text alone does not reach the bound row. WriteValue on the first binding pushes
      ' it, as leaving the field would, and the dialog's recalculation reads the row. A control
      ' with no binding throws here.
      ed.DataBindings(0).WriteValue()
   End Sub

   ''' <summary>Supplier invoice of 1,000 + VAT from the lawyer (payee 1: causale 1, 20%): the withholding dialog proposes 200 and is confirmed.</summary>
   Private Function FatturaProfessionista(ByVal frm As FRMCGPRIN) As Integer
      ' The dialog is captured so that its withholding total can be checked after it has closed.
      Dim f As FRMCGPEFT = Nothing
      AlDialogo(Of FRMCGPEFT)(Sub(d)
                                 f = d
                                 Assert.Equal("1", d.edCodtpco.Text)
                                 Assert.Equal("1040", d.ed7cdtri.Text)
                                 Assert.Equal(1220D, CDec(d.ed7totfat.Text))
                                 Assert.Equal(1000D, CDec(d.edCompens.Text))
                                 ' With the lawyer at 20%, the invoice total is 1000 + 220 VAT =
                                 ' 1220 and the compensation is 1000. The document total is 1220 -
                                 ' 200 withholding = 1020.
                                 Assert.Equal(1020D, CDec(d.edTotdoc.Text))
                                 d.cmdOk.PerformClick()
                              End Sub)
      ' The handler is already queued, since the dialog opens when Fattura leaves the VAT grid.
      Fattura(frm, 21, 20000031, 1000D)
      Verifica()
      Assert.Equal(200D, f.dTotRitenut)
      ' After the dialog, the remaining row of 1000 is added, and the registration is saved
      ' through Salva, which checks it left the new state.
      Riga(frm, 0, 1000D, 0)
      Return Salva(frm)
   End Function

   <Fact>
   Public Sub FatturaConRitenuta_SalvaRiapreECancella()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Dim nNumreg As Integer = FatturaProfessionista(frm)
      ' The stored withholding carries 200, progressive 1, and registration row 1, the supplier
      ' account 20000031.
      Dim dr As DataRow = Db("SELECT * FROM RITENUT WHERE rt_numreg = @p0", nNumreg)
      Assert.Equal(200D, CDec(dr!rt_ritenut))
      Assert.Equal(1, CInt(dr!rt_progr))
      Assert.Equal(1, CInt(dr!rt_rigareg))
      Assert.Equal(20000031, CInt(dr!rt_conto))

      Riapri(frm, nNumreg)
      ' On reopening, the record is reloaded into the form's RITENUT table, including the xx_
      ' columns filled for display: the payee-type description and the net taxable amount.
      Dim drRit As DataRow = frm.dsPrin.Tables("RITENUT").Rows.Cast(Of DataRow).Single()
      Assert.Equal(200D, CDec(drRit!rt_ritenut))
      Assert.Equal("Lavoro autonomo - professionisti", drRit!xx_codtpco.ToString)
      Assert.Equal(1000D, CDec(drRit!xx_nettoimp))

      ' Deleting the registration also removes its withholding record.
      frm.tlbCancella_ItemClick(frm.tlbCancella, Nothing)
      Assert.Null(Db("SELECT * FROM RITENUT WHERE rt_numreg = @p0", nNumreg))
   End Sub

   <Fact>
   Public Sub RicalcolaTotali_UnaAliquotaCambiataEIlControlloAllaChiusura()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      AlDialogo(Of FRMCGPEFT)(Sub(f)
                                  ' The rate is raised to 30, but the proposed 200 stays until
                                  ' Ricalcola; after it, 30% of 1000 = 300 and the total is 1220 -
                                  ' 300 = 920.
                                  Scrivi(f.edPerrite, "30")
                                  Assert.Equal(200D, CDec(f.edRitenut.Text))
                                  f.cmdRicalcola.PerformClick()
                                  Assert.Equal(300D, CDec(f.edRitenut.Text))
                                  Assert.Equal(920D, CDec(f.edTotdoc.Text))
                                  ' un totale che non quadra trattiene la finestra finché non si ricalcola
                                  Scrivi(f.edIva, "100")
                                  f.cmdOk.PerformClick()
                                  Assert.True(f.Visible)
                                  Assert.Contains(oApp.Messages, Function(m) m.Contains("usare Ricalcola totali"))
                                  ' After recalculating, the compensation becomes 1220 - 100 =
                                  ' 1120, and OK now closes the dialog.
                                  f.cmdRicalcola.PerformClick()
                                  Assert.Equal(1120D, CDec(f.edCompens.Text))
                                  f.cmdOk.PerformClick()
                                  Assert.False(f.Visible)
                               End Sub)
      Fattura(frm, 21, 20000031, 1000D)
      Verifica()
      Dim dr As DataRow = frm.dsPrin.Tables("RITENUT").Rows.Cast(Of DataRow).Single()
      ' The stored withholding is 30% of the recalculated compensation: 0.30 × 1120 = 336.
      Assert.Equal(336D, CDec(dr!rt_ritenut))
      Assert.Equal(30D, CDec(dr!rt_perrite))
   End Sub

   <Fact>
   Public Sub CausaleRitenuta_F5ProponeAliquoteETributo()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      AlDialogo(Of FRMCGPEFT)(Sub(f)
                                  ' The zoom handler is queued inside the withholding dialog's
                                  ' handler, just before f.Zoom, because the zoom opens while that
                                  ' dialog is showing. Three causali are listed and "2" is picked.
                                  AlDialogo(Of FRMZOOM)(Sub(z)
                                                            Assert.Equal(3, z.grZoom.Rows.Count)
                                                            Assert.True(z.Seleziona("2"))
                                                            z.cmdOk.PerformClick()
                                                         End Sub)
                                  f.edCodtpco.Focus()
                                  f.Zoom()
                                  Assert.Equal("2", f.edCodtpco.Text)
                                  ' Writing the picked code into the bound row is what fills in
                                  ' the tribute code 1038 and its description.
                                  f.edCodtpco.DataBindings(0).WriteValue()
                                  Assert.Equal("1038", f.ed7cdtri.Text)
                                  Assert.Equal("Ritenute su provvigioni", f.lb7Cdtri.Text)
                                  f.cmdOk.PerformClick()
                               End Sub)
      Fattura(frm, 21, 20000031, 1000D)
      Verifica()
      Dim dr As DataRow = frm.dsPrin.Tables("RITENUT").Rows.Cast(Of DataRow).Single()
      ' provvigioni: 23% sul 50% del compenso; Enasarco 8,5% a carico del percipiente
      Assert.Equal(115D, CDec(dr!rt_ritenut))
      Assert.Equal(85D, CDec(dr!rt_prritenutper))
      Assert.Equal(1020D, CDec(dr!rt_totdoc))
   End Sub

   <Fact>
   Public Sub FornitoreSenzaPercipiente_OffreLAnagraficaEChiedeLaCausale()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      Dim strParam As String = ""
      ' Supplier 20000001 has no payee, so the registry program is handed off first; its program
      ' name and parameters are kept for the check below.
      AlDialogo(Of SytaVan.Stubs.FRMSTANDIN)(Sub(f) strParam = f.Programma & " " & String.Join(" ", f.Parametri))
      AlDialogo(Of FRMCGPEFT)(Sub(f)
                                 ' OK without a withholding causale must be refused. Then code 1
                                 ' is written, totals are recalculated and OK closes the dialog.
                                 f.cmdOk.PerformClick()
                                 Assert.True(f.Visible)
                                 Scrivi(f.edCodtpco, "1")
                                 Assert.Equal("Lavoro autonomo - professionisti", f.lbDescodtpco.Text)
                                 f.cmdRicalcola.PerformClick()
                                 f.cmdOk.PerformClick()
                              End Sub)
      Fattura(frm, 21, 20000001, 500D)
      Verifica()
      Assert.Contains("BSPEANPE.CLSPEANPE strParam = NUOV:000000003", strParam)
      Assert.Contains(oApp.Messages, Function(m) m = "Indicare una causale ritenuta esistente")
      ' The withholding comes out at 20% of 500, that is 100.
      Assert.Equal(100D, CDec(frm.dsPrin.Tables("RITENUT").Rows(0)!rt_ritenut))
   End Sub

   <Fact>
   Public Sub PagamentoFattura_SceglieLaRitenutaESalvaIlPagamento()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      ' First a professional invoice with 200 withheld is saved; its number is what the payment
      ' must link to.
      Dim nFattura As Integer = FatturaProfessionista(frm)
      Dim strRitPagata As String = ""
      ' The chooser opens in mode "R" with exactly the one open invoice. The withholding dialog
      ' that follows shows the amount withheld and the invoice's registration number.
      AlDialogo(Of FRMCGHPRF)(Sub(f)
                                  Assert.Equal("R", f.strTipork)
                                  Assert.Equal(1, f.grvZoom.RowCount)
                                  f.cmdOk.PerformClick()
                               End Sub)
      AlDialogo(Of FRMCGPEFT)(Sub(f)
                                  strRitPagata = f.edRitpag.Text
                                  Assert.Equal(nFattura.ToString, f.edNumregpn.Text)
                                  f.cmdOk.PerformClick()
                               End Sub)
      Nuova(frm, 45)
      Digita(frm, 20000031, frm.pn_dare, 1220D)
      Verifica()
      Assert.Equal(200D, CDec(strRitPagata))
      ' (dopo i dialoghi aperti dalla prima riga la griglia sostitutiva non passa alla riga nuova: le altre righe vanno nella tabella)
      Riga(frm, 0, 0, 1020D)
      Riga(frm, 0, 0, 200D)
      ' The payment record links row 1 of the payment to the withholding, with 1220 paid of which
      ' 200 was withheld.
      Dim nPagamento As Integer = Salva(frm)
      Dim dr As DataRow = Db("SELECT * FROM PAGCOMP WHERE rtp_numreg = @p0", nPagamento)
      Assert.Equal(1, CInt(dr!rtp_progr))
      Assert.Equal(1, CInt(dr!rtp_rigareg))
      Assert.Equal(1220D, CDec(dr!rtp_imppag))
      Assert.Equal(200D, CDec(dr!rtp_impritenut))
      Assert.Contains("ritenuta 200,00", frm.oClePrin.RitenuteGetMgsboxPagamentiAssociati(1))

      ' la fattura pagata non si cancella; un altro pagamento non trova ritenute aperte
      Riapri(frm, nFattura)
      ' A paid invoice cannot be deleted: a message is shown and its withholding record remains.
      frm.tlbCancella_ItemClick(frm.tlbCancella, Nothing)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("ha dei pagamenti registrati"))
      Assert.NotNull(Db("SELECT * FROM RITENUT WHERE rt_numreg = @p0", nFattura))
      ' Ripristina drops the reopened invoice. A second payment to the same supplier finds nothing
      ' open, so no payment row is created.
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      Nuova(frm, 45)
      Digita(frm, 20000031, frm.pn_dare, 1220D)
      Verifica()
      Assert.Contains(oApp.Messages, Function(m) m.Contains("Non ci sono fatture con ritenuta da pagare"))
      Assert.Equal(0, frm.dsPrin.Tables("PAGCOMP").Rows.Count)
   End Sub

   <Fact>
   Public Sub J20_IlPercipienteDelContoAlProgrammaRitenute()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE, 1024 Or 512)
      AlDialogo(Of FRMCGPEFT)(Sub(f) f.cmdOk.PerformClick())
      Fattura(frm, 21, 20000031, 1000D)
      Verifica()
      Dim strParam As String = ""
      AlDialogo(Of SytaVan.Stubs.FRMSTANDIN)(Sub(f) strParam = String.Join(" ", f.Parametri))
      frm.edTotdoc.Focus()
      ' The withholding toolbar job, run from the totals field, hands off with parameters starting
      ' with NUOV, payee code 000000001 and DATREG.
      frm.tlbRitenute_ItemClick(frm.tlbRitenute, Nothing)
      Verifica()
      Assert.Contains("NUOV;000000001;" & DATREG & ";", strParam)
      ' senza il modulo percipienti (esteso 512) nessun codice
      Assert.Equal(0, frm.oClePrin.GetCodPercipiente("DEMO", 20000031, False))
   End Sub

   <Fact>
   Public Sub Professionista_IncassoCollegatoAllaFattura()
      ' The flag is set on every company row before the form opens; with it, the professional
      ' dialog FRMCGPRFT appears instead of the withholding one.
      oApp.DbExec("UPDATE TABANAZ SET tb_profess = 'S'")
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      AlDialogo(Of FRMCGPRFT)(Sub(f)
                                  Assert.Equal("Fattura emessa a cliente", f.lbTipork.Text)
                                  ' The compensation is 1000. OK without a subjection type must be
                                  ' refused, and once type 1 is written the withholding is 20% of
                                  ' 1000, that is 200.
                                  Assert.Equal(1000D, CDec(f.edCompenso.Text))
                                  ' confermare senza tipo assoggettamento non è permesso
                                  f.cmdOk.PerformClick()
                                  Assert.True(f.Visible)
                                  Scrivi(f.edTipass, "1")
                                  Assert.Equal(200D, CDec(f.edRitenuta.Text))
                                  f.cmdOk.PerformClick()
                               End Sub)
      Fattura(frm, 1, 11000001, 1000D)
      Verifica()
      Riga(frm, 0, 0, 1000D)
      Dim nFattura As Integer = Salva(frm)
      Dim drF As DataRow = Db("SELECT * FROM PRFATT WHERE rx_numreg = @p0", nFattura)
      ' The stored professional invoice record holds 200 withheld and 1220 - 200 = 1020 net.
      Assert.Equal(200D, CDec(drF!rx_ritenut))
      Assert.Equal(1020D, CDec(drF!rx_netto))

      Dim strBanca As String = ""
      ' The collection's dialogs are queued in opening order: the chooser in mode "P", then the
      ' professional dialog as "Incasso", whose third-party amount is disabled and whose bank
      ' amount is read.
      AlDialogo(Of FRMCGHPRF)(Sub(f)
                                  Assert.Equal("P", f.strTipork)
                                  f.cmdOk.PerformClick()
                               End Sub)
      AlDialogo(Of FRMCGPRFT)(Sub(f)
                                  Assert.Equal("Incasso", f.lbTipork.Text)
                                  Assert.False(f.edImpTerzi.Enabled)
                                  strBanca = f.edImpcasban.Text
                                  f.cmdOk.PerformClick()
                               End Sub)
      Nuova(frm, 30)
      ' The customer's credit of 1220 carries movement 1. It is balanced by 1020 on the bank and
      ' 200 on 24000003, and the button on the first row's credit opens the queued dialogs.
      Digita(frm, 11000001, frm.pn_avere, 1220D, 1)
      Digita(frm, 10200001, frm.pn_dare, 1020D)
      Digita(frm, 24000003, frm.pn_dare, 200D)
      ProfRitCesp(frm, 0, frm.pn_avere)
      Verifica()
      Assert.Equal(1020D, CDec(strBanca))
      Dim nIncasso As Integer = Salva(frm)
      ' The collection record points back to the invoice, with 1220 collected and bank 10200001.
      ' Reopening the invoice lists the collection.
      Dim dr As DataRow = Db("SELECT * FROM PRINCPAG WHERE rxp_numreg = @p0", nIncasso)
      Assert.Equal(nFattura, CInt(dr!rxp_numregr))
      Assert.Equal(1220D, CDec(dr!rxp_totincpag))
      Assert.Equal(10200001, CInt(dr!rxp_concasban))
      Riapri(frm, nFattura)
      Assert.Contains("Reg. n. " & nIncasso, frm.oClePrin.ProfessGetMgsboxIncassiAssociati(1))
   End Sub

   <Fact>
   Public Sub IvaDifferita_LIncassoSaldaLaFattura()
      Dim frm As FRMCGPRIN = ApriForm(1 Or MOD_RITENUTE)
      ' Causale 5 to 11000031 sets up an invoice with deferred VAT, which is saved before the
      ' collection.
      Fattura(frm, 5, 11000031, 1000D)
      Verifica()
      Riga(frm, 0, 0, 1000D)
      Dim nFattura As Integer = Salva(frm)
      Dim nScelte As Integer = 0
      ' The chooser runs in mode "I" and is counted, since it must appear exactly once across the
      ' typed rows and the button.
      AlDialogo(Of FRMCGHPRF)(Sub(f)
                                  nScelte += 1
                                  Assert.Equal("I", f.strTipork)
                                  f.cmdOk.PerformClick()
                               End Sub)
      Nuova(frm, 35)
      Digita(frm, 11000031, frm.pn_avere, 1220D)
      Digita(frm, 10200001, frm.pn_dare, 1220D)
      ProfRitCesp(frm, 0, frm.pn_avere)
      Verifica()
      Dim nIncasso As Integer = Salva(frm)
      Assert.Equal(1, nScelte)
      ' The deferred-VAT record ties the collection to the invoice for the full 1220.
      Dim dr As DataRow = Db("SELECT * FROM INCIVADIFF WHERE id_numreg = @p0", nIncasso)
      Assert.Equal(nFattura, CInt(dr!id_numregf))
      Assert.Equal(1220D, CDec(dr!id_importo))
      ' saldata: un nuovo incasso non trova fatture aperte
      Nuova(frm, 35)
      Digita(frm, 11000031, frm.pn_avere, 100D)
      ProfRitCesp(frm, 0, frm.pn_avere)
      Verifica()
      Assert.Equal(0, frm.dsPrin.Tables("SALDI").Rows.Count)
      Assert.Equal(0, frm.dsPrin.Tables("INCIVADIFF").Rows.Count)
   End Sub

End Class
