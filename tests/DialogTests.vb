Imports System.IO

''' <summary>The small dialogs of FRMCGPRIN, opened as FRMCGPRIN opens them (NTSNewFormModal, Init, shown).</summary>
Public Class DialogTests
   Inherits TestBase

   <Fact>
   Public Sub FileConfermaChecksNameAndExistence()
      Dim frm = Apri(Of FRMCGFILE)()
      ' A name made only of spaces counts as no name.
      frm.edFile.Text = "  "
      frm.cmdOk.PerformClick()
      Assert.Equal("Inserire il nome del file", oApp.Messages.Last())
      frm.edFile.Text = Path.Combine(strDir, "manca.txt")
      frm.cmdOk.PerformClick()
      Assert.Equal("File inesistente", oApp.Messages.Last())
      ' Both refusals leave bOk False and the dialog open.
      Assert.False(frm.bOk)
      Dim strFile As String = Path.Combine(strDir, "bp.txt")
      File.WriteAllText(strFile, "x")
      frm.edFile.Text = strFile
      ' Once the file exists, OK sets bOk and hides the form rather than leaving it on screen.
      frm.cmdOk.PerformClick()
      Assert.True(frm.bOk)
      Assert.False(frm.Visible)
   End Sub

   <Fact>
   Public Sub FileBrowseButtonOpensTheFileDialog()
      Dim frm = Apri(Of FRMCGFILE)()
      Dim bAperta As Boolean = False
      ' The handler only records that some Form appeared after edFile was clicked; edFile, a text
      ' field, acts as the browse button.
      AlProssimo(Of Form)(Sub(f) bAperta = True, frm)
      frm.edFile.PerformClick()
      Assert.True(bAperta)
   End Sub

   <Fact>
   Public Sub SproProposesYearCutsSeriesAndConfirms()
      Dim frm = Apri(Of FRMCGSPRO)()
      ' The VAT year starts at the current year, and the register type combo is bound to a
      ' five-row DataTable.
      Assert.Equal(Date.Now.Year.ToString, frm.edAnnoIva.Text)
      Assert.Equal(5, CType(frm.cbTiporeg.DataSource, DataTable).Rows.Count)
      frm.cbTiporeg.SelectedValue = "V"
      Assert.Equal("V", frm.cbTiporeg.SelectedValue.ToString)
      frm.edSerie.Focus()
      ' Setting Text does not raise Validated, so edSerie_Validated is called by hand. It cuts the
      ' 15 characters to CLN__STD.SerieMaxLen.
      frm.edSerie.Text = "ABCDEFGHIJKLMNO"
      frm.edSerie_Validated(frm.edSerie, EventArgs.Empty)
      Assert.Equal(CLN__STD.SerieMaxLen, frm.edSerie.Text.Length)
      frm.cmdOk.PerformClick()
      Assert.True(frm.bOk)
      ' A second instance closed with Cancel has bOk False, so the first instance's True is not
      ' shared.
      Dim frm2 = Apri(Of FRMCGSPRO)()
      frm2.cmdAnnulla.PerformClick()
      Assert.False(frm2.bOk)
   End Sub

   <Fact>
   Public Sub NoteWithoutCustomsModuleHideTheCustomsData()
      ' With oMenu's default modules the customs frame fmRsm is hidden, while line eight
      ' (edDescr8) stays visible and keeps what is typed in it.
      Dim frm = Apri(Of FRMCGPNNO)()
      Assert.False(frm.fmRsm.Visible)
      Assert.True(frm.edDescr8.Visible)
      frm.edDescr8.Text = "ottava riga"
      frm.cmdOk.PerformClick()
      Assert.True(frm.bOk)
      Assert.Equal("ottava riga", frm.edDescr8.Text)
   End Sub

   <Fact>
   Public Sub NoteWithCustomsModuleKeepCustomsDataInLineEight()
      ' The customs module value must be set before the form is created and Init runs. The form is
      ' built by hand rather than with Apri so that edDescr8 can be filled between Init and Show.
      oMenu.Moduli = 33554432
      Dim frm = CType(NTSNewFormModal("FRMCGPNNO"), FRMCGPNNO)
      frm.Init(oMenu, Nothing, "DEMO", Nothing)
      frm.edDescr8.Text = ";IT;123456;10,00;5,00;"
      frm.Show()
      Application.DoEvents()
      ' When shown, line eight is split on ";": the second field fills edIsoDogana and the third
      ' fills edDogana.
      Assert.True(frm.fmRsm.Visible)
      Assert.Equal("IT", frm.edIsoDogana.Text)
      Assert.Equal("123456", frm.edDogana.Text)
      frm.edDogana.Text = "654321"
      frm.cmdOk.PerformClick()
      ' OK writes the edited edDogana back into the same position of line eight, keeping the
      ' fields before it.
      Assert.StartsWith(";IT;654321;", frm.edDescr8.Text)
   End Sub

   <Fact>
   Public Sub DichShowsAndReturnsYearAndNumber()
      Dim frm = CType(NTSNewFormModal("FRMCGDICH"), FRMCGDICH)
      frm.Init(oMenu, Nothing, "DEMO", Nothing)
      ' nAnnoDic and lNumeroDic are set before Show and appear in the two fields. On OK,
      ' edDinumero is read back into lNumeroDic as 8.
      frm.nAnnoDic = 2026
      frm.lNumeroDic = 7
      frm.Show()
      Application.DoEvents()
      Assert.Equal("2026", frm.edDianno.Text)
      Assert.Equal("7", frm.edDinumero.Text)
      frm.edDinumero.Text = "8"
      frm.cmdOk.PerformClick()
      Assert.True(frm.bOk)
      Assert.Equal(8, frm.lNumeroDic)
   End Sub

   <Fact>
   Public Sub SediRequiresYearAndNumberUnlessByBank()
      Dim frm = CType(NTSNewFormModal("FRMCGSEDI"), FRMCGSEDI)
      ' strChiamante is set before Init. VISSELRIB gives five payment types with "2" selected and
      ' a bank check box that starts unchecked.
      frm.strChiamante = "VISSELRIB"
      frm.Init(oMenu, Nothing, "DEMO", Nothing)
      frm.Show()
      Application.DoEvents()
      Assert.Equal(5, CType(frm.cbTipopag.DataSource, DataTable).Rows.Count)
      Assert.Equal("2", frm.cbTipopag.SelectedValue.ToString)
      Assert.False(frm.edBanca.Enabled)
      ' A year of 0 counts as missing. Once the year is set, the number is required next.
      frm.edAnno.Text = "0"
      frm.cmdOk.PerformClick()
      Assert.Equal("Impostare l'anno della distinta da aprire", oApp.Messages.Last())
      frm.edAnno.Text = "2026"
      frm.cmdOk.PerformClick()
      Assert.Equal("Impostare il numero della distinta da aprire", oApp.Messages.Last())
      ' Checking ckBanca swaps the fields: the bank is enabled and the number disabled, and OK
      ' then passes without a number.
      frm.ckBanca.Checked = True
      Assert.True(frm.edBanca.Enabled)
      Assert.False(frm.edNumero.Enabled)
      frm.cmdOk.PerformClick()
      Assert.True(frm.bOk)
   End Sub

   <Fact>
   Public Sub SediFromBillBatchHidesTheBank()
      Dim frm = CType(NTSNewFormModal("FRMCGSEDI"), FRMCGSEDI)
      ' For VISSELDIS the bank option is hidden altogether and the number stays enabled.
      frm.strChiamante = "VISSELDIS"
      frm.Init(oMenu, Nothing, "DEMO", Nothing)
      frm.Show()
      Application.DoEvents()
      Assert.False(frm.ckBanca.Visible)
      Assert.False(frm.edBanca.Visible)
      Assert.True(frm.edNumero.Enabled)
   End Sub

   Private Function NTSNewFormModal(ByVal strNome As String) As Form
      ' Each dialog is created by name through a new FRM__CHIL and then set up by the caller with
      ' Init.
      Return New FRM__CHIL().NTSNewFormModal(strNome)
   End Function
End Class
