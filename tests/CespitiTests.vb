Imports SytaVan.Stubs
Imports DevExpress.XtraGrid.Views.Base

''' <summary>Fixed assets (FRMCGCEMO), second-hand goods under the margin scheme (FRMCGUSAT) and Intrastat, from FRMCGPRIN.</summary>
Public Class CespitiTests
   Inherits TestBase

   ''' <summary>
   ''' Part of the message that the causale's prompt gives for asset management; the Intrastat test
   ''' checks that it does not appear.
   ''' </summary>
   Private Const MSG_CESPITI As String = "prevede una gestione dei cespiti"

   ''' <summary>A new registration of causale nCausale with its document; the fixed-asset module (256) is granted too.</summary>
   Private Function Nuova(ByVal nCausale As Integer, ByVal nConto As Integer, ByVal dTotale As Decimal) As FRMCGPRIN
      ' The module masks are set before Apri, so the form opened next sees them; 1 Or 256 is 257,
      ' which keeps bit 256 on beside bit 1.
      oMenu.Moduli = 1 Or 256 : oMenu.ModuliExt = 1024
      Dim frm As FRMCGPRIN = Apri(Of FRMCGPRIN)()
      ' The date goes in before tlbNuovo, so the new registration is dated DATREG; the causale is
      ' then run through its Validated handler, as a user's entry would be.
      frm.edDatreg.Text = DATREG
      frm.tlbNuovo_ItemClick(frm.tlbNuovo, Nothing)
      Valida(frm.edCausale, nCausale.ToString, AddressOf frm.edCausale_Validated)
      ' Document number 77 is the one that the tests later find in the asset movement (me_numdoc)
      ' and in the parameters handed to the asset card.
      Documento(frm, 77, nConto, dTotale)
      Return frm
   End Function

   ''' <summary>A VAT row and a journal row (the next step of the causale) entered in the grids' tables.</summary>
   Private Shared Function Righe(ByVal frm As FRMCGPRIN, ByVal nCodiva As Integer, ByVal dImporto As Decimal) As DataRow
      ' The VAT row is entered before the journal row, and only the journal row is returned; the
      ' first test checks that it comes back with pn_tipmovc "1".
      RigaIva(frm, nCodiva, dImporto)
      Return Riga(frm, 0, dImporto, 0)
   End Function

   ''' <summary>Focuses the grid row of dr on column col.</summary>
   Private Shared Sub Focalizza(ByVal grv As NTSGridView, ByVal dr As DataRow, ByVal col As NTSGridColumn)
      ' Rows are matched by reference over the grid's handles, not by table index, because the
      ' grid's order need not follow the table's; in a single-line If all three colon-separated
      ' statements run only on a match, so Assert.Fail is reached only when no handle holds dr.
      For h As Integer = 0 To grv.RowCount - 1
         If grv.GetDataRow(h) Is dr Then grv.FocusedRowHandle = h : grv.FocusedColumn = col : Return
      Next
      Assert.Fail("riga non in griglia")
   End Sub

   ''' <summary>Asks the asset movements of the journal row of account nConto (Prof/Rit/Cesp) and works in FRMCGCEMO.</summary>
   Private Sub Cespiti(ByVal frm As FRMCGPRIN, ByVal nConto As Integer, ByVal action As Action(Of FRMCGCEMO))
      ' Select(...)(0) throws if no journal row has that account; the row is focused on pn_dare
      ' before the button is clicked, inside NelDialogo, so that the FRMCGCEMO it opens is caught.
      Focalizza(frm.grvContr, frm.dsPrin.Tables("PRINOT").Select("pn_conto = " & nConto)(0), frm.pn_dare)
      NelDialogo(action, Sub() frm.cmdProfRitCesp_Click(frm.cmdProfRitCesp, EventArgs.Empty))
   End Sub

   ''' <summary>trigger must open a T, where action works; a failure of action is the test's.</summary>
   Private Sub NelDialogo(Of T As Form)(ByVal action As Action(Of T), ByVal trigger As Action)
      ' bAperta records that the form came up at all; exAction holds a failure of action until
      ' trigger has returned.
      Dim bAperta As Boolean = False, exAction As Exception = Nothing
      ' The handler is set up before trigger runs, because trigger is what opens the form.
      AlProssimo(Of T)(Sub(f)
                          bAperta = True
                          Try
                             action(f)
                          Catch ex As Exception
                             ' The exception is caught here, inside the code that opened the form,
                             ' and held, so it does not travel through the trigger's path.
                             exAction = ex
                          End Try
                       End Sub)
      trigger()
      ' Capture(...).Throw rethrows the held exception with its original stack trace; it comes
      ' before the bAperta check, so a failing action is reported ahead of a form that never
      ' opened.
      If exAction IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(exAction).Throw()
      Assert.True(bAperta)
   End Sub

   Private Function Salva(ByVal frm As FRMCGPRIN) As Integer
      ' The number shown before the save is returned; after the save, bNew being False shows that
      ' it went through, and the collected messages become the failure text.
      Dim nNumreg As Integer = CInt(frm.edNumreg.Text)
      frm.tlbSalva_ItemClick(frm.tlbSalva, Nothing)
      Assert.False(frm.oClePrin.bNew, String.Join(" | ", oApp.Messages))
      Return nNumreg
   End Function

   Private Shared Sub Riapri(ByVal frm As FRMCGPRIN, ByVal nNumreg As Integer)
      ' The date and the number are written first because tlbApri looks the registration up by
      ' them; bOpen confirms that it was found.
      frm.edDatreg.Text = DATREG
      frm.edNumreg.Text = nNumreg.ToString
      frm.tlbApri_ItemClick(frm.tlbApri, Nothing)
      Assert.True(frm.oClePrin.bOpen)
   End Sub

   Private Function Db(ByVal strTab As String, ByVal strNumreg As String, ByVal nNumreg As Integer) As DataTable
      ' The table and the column name are put into the SQL text and the company is fixed to DEMO;
      ' only the number travels as parameter @p0.
      Return oApp.DbQuery("SELECT * FROM " & strTab & " WHERE codditt = 'DEMO' AND " & strNumreg & " = @p0", nNumreg)
   End Function

   <Fact>
   Public Sub AcquistoCespite_MovimentoSalvatoConLaRegistrazioneRiapertoECancellato()
      Dim frm As FRMCGPRIN = Nuova(12, 20000001, 1220D)
      Dim dr As DataRow = Righe(frm, 22, 1000D)
      ' A VAT row on code 22 makes the journal row an asset row (pn_tipmovc "1"), which the dialog
      ' below depends on.
      Assert.Equal("1", dr!pn_tipmovc.ToString)
      Cespiti(frm, 15000001, Sub(f)
                                ' The dialog shows the 1000 of the journal row as its total
                                ' taxable amount.
                                Assert.Equal(1000D, CDec(f.edTotimpCg.Text))
                                ' An unknown causale (99) is refused: the field falls back to "0"
                                ' and the message names it.
                                Valida(f.edCausale, "99", AddressOf f.edCausale_Validated)
                                Assert.Equal("0", f.edCausale.Text)
                                Assert.Contains("Causale movimento cespite 99 inesistente", oApp.Messages)
                                Valida(f.edCausale, "1", AddressOf f.edCausale_Validated)
                                Assert.Equal("Acquisto cespite", f.lbCausale.Text)
                                Assert.True(f.cmdCreaCesp.Enabled)
                                ' A new movement given asset code 1 shows the asset's description
                                ' in xx_codcesp.
                                f.tlbNuovo_ItemClick(f.tlbNuovo, Nothing)
                                f.grvCemo.SetFocusedValue(1)
                                Assert.Equal("Tornio a controllo numerico", f.grvCemo.NTSGetCurrentDataRow()!xx_codcesp.ToString)
                                ' Saving without a value is refused with a message that names
                                ' asset 1.
                                f.tlbSalva_ItemClick(f.tlbSalva, Nothing)
                                Assert.Contains("Indicare il valore del cespite 1", oApp.Messages)
                                f.grvCemo.FocusedColumn = f.me_valore
                                f.grvCemo.SetFocusedValue(1000D)
                                ' Leaving keeps the movement: the 1000 typed in me_valore reaches
                                ' the journal's dataset as me_civvalore as well.
                                f.tlbEsci_ItemClick(f.tlbEsci, Nothing)
                                Assert.False(f.Visible)
                             End Sub)
      Dim drMov As DataRow = frm.dsPrin.Tables("MOVCESP").Rows(0)
      Assert.Equal(1000D, CDec(drMov!me_civvalore))

      ' the causale's prompt opens the asset card before the save
      Dim frmCard As FRMSTANDIN = Nothing
      ' Set up before Salva, since the causale's prompt opens the asset card during the save;
      ' FRMSTANDIN takes the place of the card, which is not in this build.
      AlProssimo(Of FRMSTANDIN)(Sub(f) frmCard = f)
      Dim nNumreg As Integer = Salva(frm)
      Assert.Contains(oApp.Messages, Function(m) m.Contains(MSG_CESPITI))
      Assert.Equal("BSCEANCE.CLSCEANCE", frmCard.Programma)
      Assert.StartsWith("strParam = NUOV;77; ;10/03/2026;1;10/03/2026;", frmCard.Parametri(0))
      Dim dtMov As DataTable = Db("MOVCESP", "me_numregpn", nNumreg)
      Assert.Equal(1, dtMov.Rows.Count)
      ' The journal row of account 15000001 is read back so that its pn_riga can be compared with
      ' the movement's link me_rigaregpn.
      Dim nRigaPn As Integer = CInt(oApp.DbScalar("SELECT pn_riga FROM PRINOT WHERE pn_numreg = @p0 AND pn_conto = 15000001", nNumreg))
      With dtMov.Rows(0)
         Assert.Equal(nRigaPn, CInt(!me_rigaregpn))
         Assert.Equal(1000D, CDec(!me_valore))
         Assert.Equal(1, CInt(!me_codcamc))
         Assert.Equal(20000001, CInt(!me_conto))
         Assert.Equal(77, CInt(!me_numdoc))
         Assert.Equal(1, CInt(!me_numpro))
      End With

      ' reopened with its movement, which is then deleted in the dialog
      Riapri(frm, nNumreg)
      ' On reopening, the movement is loaded again with the same link to its journal row.
      Assert.Equal(nRigaPn, CInt(frm.dsPrin.Tables("MOVCESP").Rows(0)!me_rigaregpn))
      Cespiti(frm, 15000001, Sub(f)
                                Assert.Equal("1", f.edCausale.Text)
                                ' On a reopened registration the causale of the movement shows as
                                ' 1 and cannot be changed.
                                Assert.False(f.edCausale.Enabled)
                                Assert.Equal(1, f.dsCemo.Tables("MOVCESP").Rows.Count)
                                f.grvCemo.FocusedRowHandle = 0
                                ' A Yes is queued before the delete, so that the delete's
                                ' confirmation is answered Yes.
                                oApp.Answers.Enqueue(DialogResult.Yes)
                                f.tlbCancella_ItemClick(f.tlbCancella, Nothing)
                                Assert.Equal(0, f.dsCemo.Tables("MOVCESP").Rows.Count)
                                f.tlbEsci_ItemClick(f.tlbEsci, Nothing)
                             End Sub)
      ' The question asked during this save is answered No.
      oApp.Answers.Enqueue(DialogResult.No)
      Salva(frm)
      ' The delete made in the dialog reaches the database with the save.
      Assert.Equal(0, Db("MOVCESP", "me_numregpn", nNumreg).Rows.Count)
   End Sub

   <Fact>
   Public Sub DialogoCespiti_RipristinoVisteZoomTotaliECreaCespite()
      Dim frm As FRMCGPRIN = Nuova(12, 20000001, 1220D)
      Righe(frm, 22, 1000D)
      Dim strProgrammi As New List(Of String)
      Cespiti(frm, 15000001, Sub(f)
                                ' Causale 6 leaves the create-asset button disabled and shows
                                ' me_valvend.
                                Valida(f.edCausale, "6", AddressOf f.edCausale_Validated)
                                Assert.False(f.cmdCreaCesp.Enabled)
                                Assert.True(f.me_valvend.Visible)
                                ' Down is set before the handler is called, since a direct call
                                ' does not press the button: the civil view then hides me_valvend
                                ' and shows me_civvalvend and me_codcesp, and the fiscal button
                                ' goes up.
                                f.tlbCivilistico.Down = True
                                f.tlbCivilistico_ItemClick(f.tlbCivilistico, Nothing)
                                Assert.False(f.tlbFiscale.Down)
                                Assert.False(f.me_valvend.Visible)
                                Assert.True(f.me_civvalvend.Visible)
                                Assert.True(f.me_codcesp.Visible)
                                ' zoom of the asset causale (table 72)
                                AlProssimo(Of FRMZOOM)(Sub(z)
                                                          ' The zoom lists 12 causali; choosing "1" and OK
                                                          ' writes it into the field.
                                                          Assert.Equal(12, z.grZoom.Rows.Count)
                                                          Assert.True(z.Seleziona("1"))
                                                          z.cmdOk.PerformClick()
                                                       End Sub, f)
                                ' The field is enabled and focused before tlbZoom, so the zoom
                                ' fills this field.
                                f.edCausale.Enabled = True
                                f.edCausale.Focus()
                                f.tlbZoom_ItemClick(f.tlbZoom, Nothing)
                                Assert.Equal("1", f.edCausale.Text)
                                ' Called by hand because writing Text through the zoom does not
                                ' run Validated; only after it is the create-asset button enabled.
                                f.edCausale_Validated(f.edCausale, EventArgs.Empty)
                                Assert.True(f.cmdCreaCesp.Enabled)
                                ' hand-offs to the asset card and the totals of the asset
                                AlProssimo(Of FRMSTANDIN)(Sub(s) strProgrammi.Add(s.Programma & " " & String.Join(" ", s.Parametri)), f)
                                f.cmdCreaCesp_Click(f.cmdCreaCesp, EventArgs.Empty)
                                Dim dt As DataTable = f.dsCemo.Tables("MOVCESP")
                                Dim dr As DataRow = dt.NewRow
                                dt.Rows.Add(dr)
                                dr!me_codcesp = 2
                                dr!me_valore = 500D
                                Assert.True(f.Salva(False))
                                ' AcceptChanges makes 500 the row's original value, so after the
                                ' change to 700 and a Yes to the question, Ripristina brings back
                                ' 500.
                                dt.AcceptChanges()
                                dr!me_valore = 700D
                                f.grvCemo.FocusedRowHandle = 0
                                oApp.Answers.Enqueue(DialogResult.Yes)
                                f.tlbRipristina_ItemClick(f.tlbRipristina, Nothing)
                                Assert.Equal(500D, CDec(dr!me_valore))
                                AlProssimo(Of FRMSTANDIN)(Sub(s) strProgrammi.Add(s.Programma & " " & String.Join(" ", s.Parametri)), f)
                                ' The totals of the focused asset open FRMCETOVA with its code (2)
                                ' in dPar1.
                                f.cmdTotali_Click(f.cmdTotali, EventArgs.Empty)
                                ' An unknown asset code is reported as soon as the column is set.
                                dr!me_codcesp = 9
                                Assert.Contains("Cespite 9 inesistente", oApp.Messages)
                                f.tlbEsci_ItemClick(f.tlbEsci, Nothing)
                             End Sub)
      ' strProgrammi keeps the calls in order: the asset card first, then the totals.
      Assert.StartsWith("BSCEANCE.CLSCEANCE strParam = NUOV;77;", strProgrammi(0))
      Assert.EndsWith(";15000001;", strProgrammi(0))
      Assert.StartsWith("SytaVan.FRMCETOVA", strProgrammi(1))
      Assert.Contains("oParam.dPar1 = 2", strProgrammi(1))
      ' After the dialog, the journal's movement still has asset 2, not the refused 9.
      Assert.Equal(2, CInt(frm.dsPrin.Tables("MOVCESP").Rows(0)!me_codcesp))
   End Sub

   <Fact>
   Public Sub MovimentiCespiti_RifiutatiPrimaDelleUltimeElaborazioniCespiti()
      ' The date is raised before the form opens and lowered again right after, so the refusal
      ' below comes from the value read when frm opened, while frm2 opens with the lower one.
      oApp.DbExec("UPDATE TABANAZ SET tb_dtulcalamm = @p0", New Date(2026, 3, 31))
      Dim frm As FRMCGPRIN = Nuova(12, 20000001, 1220D)
      Righe(frm, 22, 1000D)
      oApp.DbExec("UPDATE TABANAZ SET tb_dtulcalamm = @p0", New Date(2025, 12, 31))
      Focalizza(frm.grvContr, frm.dsPrin.Tables("PRINOT").Select("pn_conto = 15000001")(0), frm.pn_dare)
      frm.cmdProfRitCesp_Click(frm.cmdProfRitCesp, EventArgs.Empty)
      ' The check runs before the dialog is built, so no FRMCGCEMO is opened.
      Assert.Empty(Application.OpenForms.OfType(Of FRMCGCEMO)())
      Assert.Contains(oApp.Messages, Function(m) m.StartsWith("Gestione cespiti: la data di registrazione è anteriore"))

      Dim frm2 As FRMCGPRIN = Nuova(12, 20000001, 1220D)
      Righe(frm2, 22, 1000D)
      Cespiti(frm2, 15000001, Sub(f)
                                 Valida(f.edCausale, "1", AddressOf f.edCausale_Validated)
                                 Dim dr As DataRow = f.dsCemo.Tables("MOVCESP").NewRow
                                 f.dsCemo.Tables("MOVCESP").Rows.Add(dr)
                                 dr!me_codcesp = 3 : dr!me_valore = 1000D
                                 ' The company row of the dialog's object gets a date later than
                                 ' the movement, so its delete is refused and the row stays.
                                 f.oCleprin.dttDitta.Rows(0)!tb_dtulregce = New Date(2026, 3, 31)
                                 f.grvCemo.FocusedRowHandle = 0
                                 f.tlbCancella_ItemClick(f.tlbCancella, Nothing)
                                 Assert.Contains(oApp.Messages, Function(m) m.StartsWith("movimento non cancellabile"))
                                 Assert.Equal(1, f.dsCemo.Tables("MOVCESP").Rows.Count)
                                 f.tlbEsci_ItemClick(f.tlbEsci, Nothing)
                              End Sub)
      ' With a movement and that later date, the presave of frm2 refuses the registration as well.
      Assert.False(frm2.oClePrin.TestPresalva("N"))
      Assert.Contains(oApp.Messages, Function(m) m.StartsWith("La registrazione ha movimenti cespiti ed è anteriore"))
   End Sub

   ''' <summary>The margin-scheme dialog of the VAT row (row commit in the VAT grid), worked by action.</summary>
   Private Sub Margine(ByVal frm As FRMCGPRIN, ByVal drIva As DataRow, ByVal action As Action(Of FRMCGUSAT))
      ' The VAT row is focused on MI_IMPONIB, and its taxable amount is written back unchanged so
      ' that the row counts as edited before the row-commit event is raised by hand.
      Focalizza(frm.grvIva, drIva, frm.MI_IMPONIB)
      drIva!mi_imponib = drIva!mi_imponib
      NelDialogo(action, Sub() frm.grvIva_NTSBeforeRowUpdate(frm.grvIva, New RowAllowEventArgs(frm.grvIva.FocusedRowHandle, True)))
   End Sub

   <Fact>
   Public Sub RegimeDelMargine_1000Diviso600Piu400SiSalva600Piu300NoCancellatoConLaRigaIva()
      ' Causale 13 with VAT code 8 puts the VAT row under the margin scheme; the document total,
      ' 1000, equals the taxable amount.
      Dim frm As FRMCGPRIN = Nuova(13, 20000002, 1000D)
      Righe(frm, 8, 1000D)
      Dim drIva As DataRow = frm.dsPrin.Tables("MOVIVA").Rows(0)
      Margine(frm, drIva, Sub(f)
                             Assert.Equal(1000D, CDec(f.lbImporto.Text))
                             Dim dt As DataTable = f.dsUsat.Tables("MOVUSAT")
                             ' The dialog proposes one row for the whole 1000.
                             Assert.Equal(1, dt.Rows.Count)
                             Assert.Equal("Autovetture usate", dt.Rows(0)!xx_codusat.ToString)
                             Assert.Equal("A", dt.Rows(0)!mu_tipmov.ToString)
                             dt.Rows(0)!mu_importo = 600D
                             Dim dr As DataRow = dt.NewRow
                             dt.Rows.Add(dr)
                             dr!mu_codusat = 7
                             ' An unknown code (7) is reported at once and the row check refuses
                             ' it; code 2 with 300 passes it.
                             Assert.Contains("Bene usato 7 inesistente", oApp.Messages)
                             Assert.False(f.oclePrin.TestPreSalvaRigaUsat(dt))
                             dr!mu_codusat = 2
                             dr!mu_importo = 300D
                             Assert.True(f.oclePrin.TestPreSalvaRigaUsat(dt))
                             ' 600 + 300 = 900 is not 1000, so OK is refused and the dialog stays
                             ' open, quoting 900,00.
                             f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                             Assert.True(f.Visible)
                             Assert.Contains(oApp.Messages, Function(m) m.StartsWith("Il totale dei beni usati (900,00)"))
                             ' a third row deleted, the second restored to 300 and set to 400
                             Dim dr3 As DataRow = dt.NewRow
                             dt.Rows.Add(dr3)
                             dr3!mu_codusat = 3 : dr3!mu_importo = 100D
                             ' Handle 2 is the third row; after its delete, Select("") counts only
                             ' the rows not deleted, 2.
                             f.grvUsat.FocusedRowHandle = 2
                             f.cmdCancella_Click(f.cmdCancella, EventArgs.Empty)
                             Assert.Equal(2, dt.Select("").Length)
                             ' AcceptChanges makes 300 the second row's original value, so the
                             ' restore after the change to 350 gives back 300.
                             dt.AcceptChanges()
                             dr!mu_importo = 350D
                             f.oclePrin.grvUsatRipristina(dt, 1, "")
                             ' bNonValidare is set back to False before the edits that follow.
                             f.oclePrin.bNonValidare = False
                             Assert.Equal(300D, CDec(dr!mu_importo))
                             ' 600 + 400 = 1000 matches the total, so OK closes the dialog.
                             dr!mu_importo = 400D
                             f.cmdOk_Click(f.cmdOk, EventArgs.Empty)
                             Assert.False(f.Visible)
                          End Sub)
      Assert.Equal(2, frm.dsPrin.Tables("MOVUSAT").Rows.Count)
      Dim nNumreg As Integer = Salva(frm)
      Dim dtUsat As DataTable = Db("MOVUSAT", "mu_numregr", nNumreg)
      Assert.Equal(2, dtUsat.Rows.Count)
      ' Both rows reach the database, adding up to 1000 and linked to VAT row 1.
      Assert.Equal(1000D, dtUsat.Rows.Cast(Of DataRow).Sum(Function(r) CDec(r!mu_importo)))
      Assert.All(dtUsat.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(1, CInt(r!mu_rigaregr)))

      Riapri(frm, nNumreg)
      Assert.Equal(2, frm.dsPrin.Tables("MOVUSAT").Rows.Count)
      Focalizza(frm.grvIva, frm.dsPrin.Tables("MOVIVA").Rows(0), frm.MI_IMPONIB)
      ' Deleting the VAT row also removes its used-goods rows from the dataset.
      frm.tlbRecordCancellaIva_ItemClick(frm.tlbRecordCancellaIva, Nothing)
      Assert.Equal(0, frm.dsPrin.Tables("MOVUSAT").Rows.Count)
   End Sub

   <Fact>
   Public Sub RegimeDelMargine_RigaIvaSenzaBeniUsatiNonSiSalva()
      Dim frm As FRMCGPRIN = Nuova(13, 20000002, 1000D)
      Righe(frm, 8, 1000D)
      ' A margin-scheme VAT row with no used goods is refused by the presave, with the message
      ' quoting 0,00 for VAT row 1.
      Assert.Equal("S", frm.oClePrin.strMargine)
      Assert.False(frm.oClePrin.TestPresalva("N"))
      Assert.Contains(oApp.Messages, Function(m) m.StartsWith("Regime del margine: i beni usati della riga IVA 1 (0,00)"))
   End Sub

   <Fact>
   Public Sub Intrastat_IlPromptDellaCausaleApreIDatiIntrastat()
      Dim frm As FRMCGPRIN = Nuova(14, 20000001, 1220D)
      Righe(frm, 22, 1000D)
      Dim frmIntra As FRMSTANDIN = Nothing
      AlProssimo(Of FRMSTANDIN)(Sub(f) frmIntra = f)
      Salva(frm)
      ' Causale 14 prompts for Intrastat data and not for assets during the save.
      Assert.Contains(oApp.Messages, Function(m) m.Contains("prevede una gestione degli intrastat"))
      Assert.DoesNotContain(oApp.Messages, Function(m) m.Contains(MSG_CESPITI))
      Assert.Equal("BSICSDAT.CLSICSDAT", frmIntra.Programma)
      ' The Intrastat program is handed the account and the year first in its parameter string.
      Assert.StartsWith("strParam = NUOV;20000001;2026; ;", frmIntra.Parametri(0))
   End Sub

End Class
