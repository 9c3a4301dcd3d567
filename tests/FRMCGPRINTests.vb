''' <summary>FRMCGPRIN (journal entry) with its entity CLECGPRIN, through the form's own handlers, behind the licence.</summary>
Public Class FRMCGPRINTests
   Inherits TestBase

   Private Function Righe(ByVal nNumreg As Integer) As DataTable
      ' Rows of one registration in pn_riga order, so Rows(0) is the first stored row.
      Return oApp.DbQuery("SELECT * FROM PRINOT WHERE codditt = 'DEMO' AND pn_numreg = @p0 ORDER BY pn_riga", nNumreg)
   End Function

   Private Shared Function Somma(ByVal dt As DataTable, ByVal strCol As String, ByVal nConto As Integer) As Decimal
      ' One column is summed over the rows of one account. An account with no rows sums to 0, as
      ' 30000004 does when non-deductible VAT goes to cost.
      Return dt.Select("pn_conto = " & nConto).Sum(Function(r) CDec(r(strCol)))
   End Function

   ''' <summary>
   ''' Unlike the jobs tests' helper, this one also saves and checks the save. The revenue row with
   ''' account 0 must receive 40000001 from the causale, and edDiff must read 0 before saving.
   ''' </summary>
   Private Function FatturaVendita(ByVal frm As FRMCGPRIN, ByVal nNumdoc As Integer) As Integer
      Nuova(frm, 1)
      Documento(frm, nNumdoc, 11000001, 122D)
      RigaIva(frm, 22, 100D)
      Dim dr As DataRow = Riga(frm, 0, 0, 100D)
      Assert.Equal(40000001, CInt(dr!pn_conto))
      frm.TotDarave(False)
      Assert.Equal(0D, CDec(frm.edDiff.Text))
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Return nNumreg
   End Function

   <Fact>
   Public Sub FatturaDiVendita_SalvaRiapreElencaProtocolloCancella()
      Dim frm As FRMCGPRIN = ApriForm()
      Dim nNumreg As Integer = FatturaVendita(frm, 15)
      Dim dt As DataTable = Righe(nNumreg)
      Assert.Equal(3, dt.Rows.Count)
      Assert.Equal(122D, Somma(dt, "pn_dare", 11000001))
      Assert.Equal(100D, Somma(dt, "pn_avere", 40000001))
      Assert.Equal(22D, Somma(dt, "pn_avere", 24000001))
      ' The first invoice gets VAT protocol 1 and one MOVIVA row. The filter list gains its
      ' registration, and the customer's current balance is 122.
      Assert.Equal(1, CInt(dt.Rows(0)!pn_numpro1))
      Assert.Equal(1L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM MOVIVA WHERE mi_numreg = @p0", nNumreg)))
      Assert.Contains(frm.dsFilt.Tables("FILTRI").Rows.Cast(Of DataRow), Function(r) CInt(r!xpn_numreg) = nNumreg)
      Assert.Equal(122D, frm.oClePrin.CalcolaSaldoAttuale(11000001))

      ' riapertura per numero
      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.True(frm.oClePrin.bOpen)
      Assert.Equal("1", frm.edCausale.Text)
      Assert.Equal("11000001", frm.edConto.Text)
      Assert.Equal(122D, CDec(frm.edTotdoc.Text))
      Assert.Equal("15", frm.edNumdoc.Text)
      Assert.Equal("1", frm.edNumpro1.Text)
      Assert.Equal(100D, CDec(frm.dsPrin.Tables("PRINOT").Select("pn_conto = 40000001")(0)!pn_avere))
      Assert.Equal(22D, CDec(frm.dsPrin.Tables("MOVIVA").Select("mi_codiva = 22")(0)!mi_importo))
      Assert.Equal(122D, CDec(frm.edTotDare.Text))
      Assert.Equal(122D, CDec(frm.edTotAvere.Text))
      ' Restore leaves bOpen False, so the second invoice is started from an empty form.
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      Assert.False(frm.oClePrin.bOpen)

      ' seconda fattura: protocollo 2, poi aperta dal protocollo
      Dim nNumreg2 As Integer = FatturaVendita(frm, 16)
      Assert.Equal(2, CInt(Righe(nNumreg2).Rows(0)!pn_numpro1))
      ' Register type 'V', register 1, the year and protocol 2 identify the second invoice, which
      ' opens with its own number and document 16.
      AlProssimo(Of FRMCGSPRO)(Sub(f)
                                  f.cbTiporeg.SelectedValue = "V"
                                  f.edNumereg.Text = "1"
                                  f.edAnnoIva.Text = "2026"
                                  f.edNumprot.Text = "2"
                                  f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                               End Sub)
      frm.tlbApridaNumprot_ItemClick(frm.tlbApridaNumprot, Nothing)
      Assert.True(frm.oClePrin.bOpen)
      Assert.Equal(nNumreg2.ToString, frm.edNumreg.Text)
      Assert.Equal("16", frm.edNumdoc.Text)

      ' cancellazione
      frm.tlbCancella_ItemClick(frm.tlbCancella, Nothing)
      Assert.Equal(0, Righe(nNumreg2).Rows.Count)
      Assert.Equal(0L, CLng(oApp.DbScalar("SELECT COUNT(*) FROM MOVIVA WHERE mi_numreg = @p0", nNumreg2)))
      Assert.DoesNotContain(frm.dsFilt.Tables("FILTRI").Rows.Cast(Of DataRow), Function(r) CInt(r!xpn_numreg) = nNumreg2)
   End Sub

   Private Sub Opzione(ByVal strKey As String, ByVal strValue As String)
      ' Tests call this before ApriForm, so the option row is already stored when the form opens.
      oApp.DbExec("INSERT INTO SETTINGS (codditt, st_bus, st_section, st_sub, st_key, st_value) VALUES ('DEMO', 'BSCGPRIN', 'OPZIONI', '.', @p0, @p1)", strKey, strValue)
   End Sub

   <Theory>
   <InlineData(True)>
   <InlineData(False)>
   Public Sub FatturaDiAcquisto_IvaIndetraibileAlCostoOppureSuRigaPropria(ByVal bGiroAutomatico As Boolean)
      ' VAT code 50 gives 22 on 100, half non-deductible, so 11 is deductible and 11 is not. With
      ' automatic transfer the 11 joins the cost (111 on 30000001). Without it, ProponiIvaInded
      ' adds a proposed row with pn_csriga -1 for 11 on 30000004. Either way 100 + 11 + 11 = 122
      ' balances the supplier.
      If Not bGiroAutomatico Then Opzione("ProponiIvaInded", "-1")
      Dim frm As FRMCGPRIN = ApriForm()
      frm.tlbGiroIvaIndAutom.Checked = bGiroAutomatico
      ' The handler is raised after Checked is set so the choice applies before the entry starts.
      frm.tlbGiroIvaIndAutom_ItemClick(frm.tlbGiroIvaIndAutom, Nothing)
      Nuova(frm, 11)
      Documento(frm, 77, 20000001, 122D)
      Dim drIva As DataRow = RigaIva(frm, 50, 100D)
      Assert.Equal(22D, CDec(drIva!mi_importo))
      Assert.Equal(50D, CDec(drIva!mi_indetr))
      Assert.Equal(11D, frm.oClePrin.dIvaNoDetr)
      Dim drInd() As DataRow = frm.dsPrin.Tables("PRINOT").Select("pn_csriga = -1")
      Assert.Equal(If(bGiroAutomatico, 0, 1), drInd.Length)
      ' The cost row with account 0 takes 30000001 from the causale and closes the entry to a
      ' difference of 0.
      Dim drCosto As DataRow = Riga(frm, 0, 100D, 0)
      Assert.Equal(30000001, CInt(drCosto!pn_conto))
      Assert.Equal(0D, CDec(frm.edDiff.Text))
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Dim dt As DataTable = Righe(nNumreg)
      Assert.Equal(122D, Somma(dt, "pn_avere", 20000001))
      Assert.Equal(11D, Somma(dt, "pn_dare", 14000001))
      Assert.Equal(If(bGiroAutomatico, 111D, 100D), Somma(dt, "pn_dare", 30000001))
      Assert.Equal(If(bGiroAutomatico, 0D, 11D), Somma(dt, "pn_dare", 30000004))
      ' In both cases the stored Dare and Avere totals are equal.
      Assert.Equal(CDec(dt.Compute("SUM(pn_dare)", "")), CDec(dt.Compute("SUM(pn_avere)", "")))
   End Sub

   <Fact>
   Public Sub RegistrazioneSenzaIva_QuadraturaEChiusuraASaldo()
      Dim frm As FRMCGPRIN = ApriForm()
      Dim grv As NTSGridView = frm.grvContr
      ' A row typed in the grid (the form proposes it on entering the grid or the new item row), then the next row.
      Dim Digita = Sub(nConto As Integer, col As NTSGridColumn, dImporto As Decimal)
                      grv.FocusedColumn = frm.pn_conto
                      grv.SetFocusedValue(nConto)
                      grv.FocusedColumn = col
                      grv.SetFocusedValue(dImporto)
                      grv.FocusedRowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle
                   End Sub
      Nuova(frm, 9999)
      ' Causale 9999 is not a VAT registration, so only the journal grid is used.
      Assert.False(frm.oClePrin.bRegistrazIva)
      frm.grContr.Focus()
      Digita(10100001, frm.pn_dare, 50D)
      Digita(10200001, frm.pn_avere, 50D)
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Dim dt As DataTable = Righe(nNumreg)
      Assert.Equal(2, dt.Rows.Count)
      Assert.Equal(50D, Somma(dt, "pn_dare", 10100001))
      Assert.Equal(50D, Somma(dt, "pn_avere", 10200001))

      Nuova(frm, 9999)
      nNumreg = CInt(frm.edNumreg.Text)
      frm.grContr.Focus()
      Digita(10100001, frm.pn_dare, 50D)
      ' 50 against 40 leaves 10. The save is refused with a message naming 10,00, the entry stays
      ' new, nothing is stored and edDiff shows 10.
      Digita(10200001, frm.pn_avere, 40D)
      oApp.Messages.Clear()
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.True(frm.oClePrin.bNew)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("non quadrata") And m.Contains("10,00"))
      Assert.Equal(0, Righe(nNumreg).Rows.Count)
      Assert.Equal(10D, CDec(frm.edDiff.Text))

      ' chiusura a saldo sulla riga proposta
      grv.FocusedColumn = frm.pn_conto
      grv.SetFocusedValue(10200001)
      ' Closing at balance puts the missing 10 on the focused row, on the side that balances it
      ' (Avere here). The save then succeeds with 40 + 10 = 50 on 10200001.
      frm.tlbChiudiSaldo_ItemClick(frm.tlbChiudiSaldo, Nothing)
      Dim dr As DataRow = grv.NTSGetCurrentDataRow()
      Assert.Equal(10D, CDec(dr!pn_avere))
      Assert.Equal("A", dr!pn_darave.ToString)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Assert.Equal(50D, Somma(Righe(nNumreg), "pn_avere", 10200001))
   End Sub

   <Fact>
   Public Sub Scorporo_122Al22PerCentoDa100Piu22()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      Documento(frm, 20, 11000002, 122D)
      ' VAT is typed as the gross 122 at 22%.
      IvaDigitata(frm, 22, 122D)
      ' NTSLastControlFocussed points the scorporo at the VAT grid. It splits the same row into
      ' 122 / 1.22 = 100 taxable and 22 tax, without adding rows.
      frm.NTSLastControlFocussed = frm.grIva
      frm.cmdScorporo_Click(frm.cmdScorporo, EventArgs.Empty)
      Dim dr As DataRow = frm.grvIva.NTSGetCurrentDataRow()
      Assert.Equal(100D, CDec(dr!mi_imponib))
      Assert.Equal(22D, CDec(dr!mi_importo))
      Assert.Equal(1, frm.dsPrin.Tables("MOVIVA").Rows.Count)
   End Sub

   <Fact>
   Public Sub ValoriErrati_ContoInesistenteECausaleNonAmmessa()
      ' Causali 40 and 9999 are listed as not allowed, so 9999 is refused with a message and no
      ' causale row is loaded.
      Opzione("CausaliNonAmmesse", "40; 9999;")
      Dim frm As FRMCGPRIN = ApriForm()
      frm.tlbNuovo_ItemClick(frm.tlbNuovo, Nothing)
      Valida(frm.edCausale, "9999", AddressOf frm.edCausale_Validated)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("non è ammessa"))
      Assert.Equal(0, frm.oClePrin.dttTabcauc.Rows.Count)

      ' the causale proposes an account that is no longer in the chart of accounts
      oApp.DbExec("UPDATE TABCAUC SET tb_contocf = 11999999 WHERE tb_codcauc = 1")
      Dim nMessaggi As Integer = oApp.Messages.Count
      Valida(frm.edCausale, "1", AddressOf frm.edCausale_Validated)
      Assert.Empty(oApp.Messages.Skip(nMessaggi))
      ' An unknown account gives a message and clears the label. Then 20000001 is refused with
      ' 'non è un cliente'.
      Valida(frm.edConto, "99999999", AddressOf frm.edConto_Validated)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("Conto 99999999 inesistente"))
      Assert.Equal("", frm.lbConto.Text)
      Valida(frm.edConto, "20000001", AddressOf frm.edConto_Validated)
      Assert.Contains(oApp.Messages, Function(m) m.Contains("non è un cliente"))

      Dim dr As DataRow = Riga(frm, 0, 0, 0)
      ' Assigning an unknown account straight to the row gives a message and puts back 40000001.
      dr!pn_conto = 88888888
      Assert.Contains(oApp.Messages, Function(m) m.Contains("Conto 88888888 inesistente"))
      Assert.Equal(40000001, CInt(dr!pn_conto))
   End Sub

End Class
