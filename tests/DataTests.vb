Imports System.IO

''' <summary>Database, settings, code checks, lookups, licence and program start.</summary>
Public Class DataTests
   Inherits TestBase

   ''' <summary>Opens a lookup, hands its window to pick (rows listed, code to choose or Nothing to cancel).</summary>
   Private Overloads Function Zoom(ByVal apri As Action, ByVal strScelta As String) As List(Of String)
      Dim codici As New List(Of String)
      AlProssimo(Of FRMZOOM)(Sub(z)
                                For Each r As DataGridViewRow In z.grZoom.Rows
                                   codici.Add(CStr(r.Cells(0).Value))
                                Next
                                If strScelta Is Nothing Then
                                   z.cmdAnnulla.PerformClick()
                                Else
                                   Assert.True(z.Seleziona(strScelta))
                                   z.cmdOk.PerformClick()
                                End If
                             End Sub)
      apri()
      Return codici
   End Function

   <Fact>
   Public Sub SettingsRoundTrip()
      ' The default passed here is "20" and so is the expected value, so the setting must not
      ' exist yet when the test starts; a stored value would be returned instead.
      Assert.Equal("20", oMenu.GetSettingBus("BSCGPRIN", "OPZIONI", ".", "FiltriApertiraMaxRow", "20", " ", "20"))
      ' Both values are saved through oMenu and read back through a new CLE__MENU instance
      ' (oMenu2), so they have to come from the storage and not from the first instance.
      oMenu.SaveSettingBus("BSCGPRIN", "OPZIONI", ".", "FiltriApertiraMaxRow", 35, " ", "NS.", "...", "...")
      oMenu.SaveSettingBus("BSCGPRIN", "RECENT", ".", "GiroAutom", False, " ", "NS.", "...", "...")
      Dim oMenu2 As New CLE__MENU(oApp)
      ' Program and section names given in mixed case still find what was saved in upper case, and
      ' the integer 35 comes back as the string "35".
      Assert.Equal("35", oMenu2.GetSettingBus("Bscgprin", "Opzioni", ".", "FiltriApertiraMaxRow", "20", " ", "20"))
      ' The default here is "-1", which CBool would turn into True, so False can only come from
      ' the saved value.
      Assert.False(CBool(oMenu2.GetSettingBus("BSCGPRIN", "RECENT", ".", "GiroAutom", "-1", " ", "-1")))
   End Sub

   <Fact>
   Public Sub ValCodiceDbFindsExistingCodesOnly()
      Dim strDescr As String = ""
      Dim dt As DataTable = Nothing
      ' An existing code makes ValCodiceDb return True, fill strDescr with its description and
      ' fill dt with the table row, so its other columns can be read.
      Assert.True(oMenu.ValCodiceDb("11000001", "DEMO", "ANAGRA", "N", strDescr, dt, "", "", ""))
      Assert.Equal("Rossi Srl", strDescr)
      Assert.Equal("C", dt.Rows(0)("an_tipo"))
      Assert.Equal("Torino", dt.Rows(0)("an_citta"))
      ' A missing code returns False and also empties strDescr, which still held "Rossi Srl" from
      ' the call above.
      Assert.False(oMenu.ValCodiceDb("11000009", "DEMO", "ANAGRA", "N", strDescr, dt, "", "", ""))
      Assert.Equal("", strDescr)
      ' Nothing is accepted in place of the DataTable when only the description is wanted.
      Assert.True(oMenu.ValCodiceDb("2026", "DEMO", "TABESCO", "N", strDescr, Nothing, "", "", ""))
      Assert.Equal("Esercizio 2026", strDescr)
      Assert.True(oMenu.ValCodiceDb("2", "DEMO", "TABPAGA", "N", strDescr, Nothing, "", "", ""))
      Assert.Equal("Bonifico 30/60 gg", strDescr)
      Assert.False(oMenu.ValCodiceDb("9", "DEMO", "TABBANC", "N", strDescr, Nothing, "", "", ""))
      ' For ANAZIVA the code is a year, and the returned row carries ai_gesplaf.
      Assert.True(oMenu.ValCodiceDb("2026", "DEMO", "ANAZIVA", "N", strDescr, dt, "", "", ""))
      Assert.Equal("S", dt.Rows(0)("ai_gesplaf"))
      Assert.True(oMenu.ValCodiceDb("9999", "DEMO", "TABCAUC", "N", strDescr, dt, "", "", ""))
      ' tb_tipmov is compared after Trim, so a blank field counts as empty whatever padding it
      ' has.
      Assert.Equal("", CStr(dt.Rows(0)("tb_tipmov")).Trim)
      Assert.Equal(2, oMenu.TrovaNdec(1))
   End Sub

   <Fact>
   Public Sub AccountLookupListsDemoAccountsAndReturnsThePick()
      NTSZOOM.strIn = "11000001"
      ' strIn was set to 11000001 first, and after the pick it must hold 20000002. That shows OK
      ' in the lookup writes the chosen code back to NTSZOOM.strIn.
      Dim codici As List(Of String) = Zoom(Sub() NTSZOOM.ZoomTabe(3, "DEMO", New CLE__PATB), "20000002")
      Assert.Contains("10100001", codici)
      Assert.Contains("11000002", codici)
      Assert.Contains("20000001", codici)
      Assert.Equal("20000002", NTSZOOM.strIn)

      ' A fixed type lists only that type; cancelling leaves the code as it was.
      Dim oPar As New CLE__PATB With {.strTipo = "F", .bTipoProposto = False}
      ' With strTipo "F" and bTipoProposto False, the type cannot be changed in the lookup.
      ' Nothing makes the helper press Cancel, so strIn keeps the code picked in the first lookup.
      codici = Zoom(Sub() NTSZOOM.ZoomStrIn("ZOOMANAGRA", "DEMO", oPar), Nothing)
      Assert.Contains("20000001", codici)
      Assert.All(codici, Sub(c) Assert.StartsWith("2", c))
      Assert.Equal("20000002", NTSZOOM.strIn)
   End Sub

   <Fact>
   Public Sub CausaliAndVatLookupsListDemoData()
      ' strIn is emptied first so that the value checked after the pick can only come from the
      ' lookup.
      NTSZOOM.strIn = ""
      Dim codici As List(Of String) = Zoom(Sub() NTSZOOM.ZoomStrIn("ZOOMTABCAUC", "DEMO", New CLE__PATB), "9999")
      Assert.True(codici.Count >= 4)
      Assert.Equal("9999", NTSZOOM.strIn)
      ' The expected row count and the code to pick are read straight from TABCIVA, so the test
      ' follows whatever VAT codes firm DEMO has. MAX gives a code that surely exists.
      Dim nIva As Integer = CInt(oApp.DbScalar("SELECT COUNT(*) FROM TABCIVA WHERE codditt = 'DEMO'"))
      Dim strCodice As String = CStr(oApp.DbScalar("SELECT MAX(tb_codciva) FROM TABCIVA WHERE codditt = 'DEMO'"))
      codici = Zoom(Sub() NTSZOOM.ZoomTabe(110, "DEMO", New CLE__PATB), strCodice)
      ' One row per VAT code of the firm, no more and no fewer.
      Assert.Equal(nIva, codici.Count)
      Assert.Equal(strCodice, NTSZOOM.strIn)
   End Sub

   <Fact>
   Public Sub RunChildOfAProgramNotInThisBuildShowsTheStandIn()
      Dim frm As SytaVan.Stubs.FRMSTANDIN = Nothing
      Dim strParametri() As String = Nothing
      ' frm and strParametri are filled inside the handler because RunChild creates the FRMSTANDIN
      ' itself; the handler is registered before that call.
      AlProssimo(Of SytaVan.Stubs.FRMSTANDIN)(Sub(f)
                                                frm = f
                                                strParametri = f.Parametri
                                             End Sub)
      Dim strParam As String = "DEMO;2026;3"
      ' The CLE__CLDP fields show up in Parametri as "oParam.name = value" lines, with dPar2 (5D)
      ' written as "5".
      oMenu.RunChild("BSCGLIQI", "CLSCGLIQI", "Liquidazione IVA", "DEMO", "", "", New CLE__CLDP With {.strPar1 = "X1", .dPar2 = 5D}, strParam, True, True)
      Assert.NotNull(frm)
      Assert.Equal("BSCGLIQI.CLSCGLIQI", frm.Programma)
      Assert.Equal("Liquidazione IVA", frm.Caption)
      Assert.Equal("DEMO", frm.Ditta)
      Assert.Contains("strParam = DEMO;2026;3", strParametri)
      Assert.Contains("oParam.strPar1 = X1", strParametri)
      Assert.Contains("oParam.dPar2 = 5", strParametri)
      ' strParam is passed by reference and comes back empty after RunChild has consumed it.
      Assert.Equal("", strParam)
   End Sub

   <Fact>
   Public Sub LicenceRefusesTheProgramUnlessATestGrantsIt()
      ' oMenuVero is a fresh CLE__MENU whose Moduli are never set. oMenu is given 1 and 1024 just
      ' below, and those match the Moduli and ModuliExt arguments of CambioDitta.
      Dim oMenuVero As New CLE__MENU(oApp)
      Dim bRet, bSup As Boolean
      ' A refused program makes CambioDitta return an empty firm code, leave a "non abilitato"
      ' message and leave ActKey.DataScad empty.
      Assert.Equal("", oMenuVero.CambioDitta(New CLE__CLDP, "DEMO", "BNCGPRIN", "", 1, 1024, 0, 0, 0, 0, bRet, bSup))
      Assert.Contains("non abilitato", oApp.Messages.Last())
      Assert.Equal("", oApp.ActKey.DataScad)
      oMenu.Moduli = 1
      oMenu.ModuliExt = 1024
      Assert.Equal("DEMO", oMenu.CambioDitta(New CLE__CLDP, "DEMO", "BNCGPRIN", "", 1, 1024, 0, 0, 0, 0, bRet, bSup))
   End Sub

   <Fact>
   Public Sub FileDialogRemembersTheLastFile()
      Dim strFile As String = Path.Combine(strDir, "bancoposta.txt")
      ' The file is created empty only so that it exists; confirming a missing file is refused
      ' with "File inesistente".
      File.WriteAllText(strFile, "")
      ' The first FRMCGFILE shows an empty name. A second, new instance shows the file confirmed
      ' in the first, so the last file is kept outside the form instance.
      Dim frm As FRMCGFILE = Apri(Of FRMCGFILE)()
      Assert.Equal("", frm.edFile.Text)
      frm.edFile.Text = strFile
      frm.cmdOk_Click(frm.cmdOk, EventArgs.Empty)
      Assert.True(frm.bOk)
      frm = Apri(Of FRMCGFILE)()
      Assert.Equal(strFile, frm.edFile.Text)
   End Sub

   <Fact>
   Public Sub F5OnTheDeclarationNumberPicksFromTheLookup()
      ' Declaration number 2 is added for account 11000002 and year 2026. The lookup later lists
      ' exactly "1" and "2", so number 1 already exists in the demo data.
      oApp.DbExec("INSERT INTO DICHINT (codditt, di_conto, di_anno, di_numero, di_descr, di_dtinizio, di_dtfine) VALUES ('DEMO', 11000002, 2026, 2, 'Seconda', @p0, @p1)",
                  New Date(2026, 1, 1), New Date(2026, 12, 31))
      Dim frm As FRMCGDICH = Apri(Of FRMCGDICH)()
      ' The inputs the F5 handler works from are set by hand: a DataSet with one empty MOVIVA row,
      ' the account, the registration date and the year.
      frm.ds = New DataSet
      frm.ds.Tables.Add("MOVIVA").Rows.Add()
      frm.nConto = 11000002
      frm.strDatreg = "15/03/2026"
      frm.edDianno.Text = "2026"
      ' Focus goes to edDinumero and DoEvents processes the focus change before F5 is sent,
      ' because the pick lands in that field.
      frm.edDinumero.Focus()
      Application.DoEvents()
      ' FRMCGDICH_KeyDown is called directly with F5, which opens the lookup. Picking "2" fills
      ' edDinumero and leaves edDianno as it was.
      Dim codici As List(Of String) = Zoom(Sub() frm.FRMCGDICH_KeyDown(frm, New KeyEventArgs(Keys.F5)), "2")
      Assert.Equal(New String() {"1", "2"}, codici.ToArray)
      Assert.Equal("2", frm.edDinumero.Text)
      Assert.Equal("2026", frm.edDianno.Text)
   End Sub
End Class
