Imports SytaVan.Stubs

''' <summary>Jobs of FRMCGPRIN that the framework joins: open an account's record from a field, switch company, help (F1).</summary>
Public Class FrameworkJobsTests
   Inherits TestBase

   ''' <summary>Clicks the item strVoce of the context menu of ctrl and returns the window the hand-off opened.</summary>
   Private Function Menu(ByVal ctrl As Control, ByVal strVoce As String) As FRMSTANDIN
      Dim f As FRMSTANDIN = Nothing
      AlProssimo(Of FRMSTANDIN)(Sub(x) f = x)
      ctrl.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = strVoce).PerformClick()
      Assert.NotNull(f)
      Return f
   End Function

   <Fact>
   Public Sub ApriModifica_DalMenuDelContoEDellaRiga_ApronoLaSchedaDelConto()
      Dim frm As FRMCGPRIN = ApriForm()
      Nuova(frm, 1)
      Valida(frm.edConto, "11000001", AddressOf frm.edConto_Validated)
      Dim f As FRMSTANDIN = Menu(frm.edConto, "Apri")
      Assert.Equal("SytaVan.ZOOMANAGRAC", f.Programma)
      Assert.Contains("oParam.strPar1 = 11000001", f.Parametri)
      Assert.Contains("oParam.strPar2 = VISUALIZZA", f.Parametri)
      frm.grContr.Focus()
      frm.grvContr.FocusedRowHandle = 0
      frm.grvContr.FocusedColumn = frm.pn_conto
      f = Menu(frm.grContr, "Modifica")
      Assert.Equal("SytaVan.ZOOMANAGRAC", f.Programma)
      Assert.Contains("oParam.strPar1 = 11000001", f.Parametri)
      Assert.Contains("oParam.strPar2 = MODIFICA", f.Parametri)
   End Sub

   ''' <summary>Strumenti › Cambio ditta, picking strDitta in the window of the companies.</summary>
   Private Sub CambiaDitta(ByVal frm As FRMCGPRIN, ByVal strDitta As String)
      AlProssimo(Of FRMZOOM)(Sub(f)
                                f.Seleziona(strDitta)
                                f.cmdOk.PerformClick()
                             End Sub)
      frm.tlbCambioDitta_ItemClick(frm.tlbCambioDitta, Nothing)
   End Sub

   ''' <summary>Cambio ditta: the company picked is read, and an entry is made on it; a company the licence refuses is not taken.</summary>
   <Fact>
   Public Sub CambioDitta_LeggeLaDittaSceltaSeLaLicenzaLaAbilita()
      Dim frm As FRMCGPRIN = ApriForm()
      Assert.True(frm.tlbCambioDitta.Visible)
      CambiaDitta(frm, "DEMO2")
      Assert.Equal("DEMO2", frm.DittaCorrente)
      Assert.Equal("DEMO2 - Demo Due Snc", frm.lbDitta.Text)
      Assert.EndsWith("Ditta: DEMO2", frm.Text)
      Nuova(frm, 40)
      Assert.Equal("Versamento in banca", frm.lbCausale.Text)
      Assert.Equal(1, CInt(oApp.DbScalar("SELECT COUNT(*) FROM TABREGB WHERE codditt = 'DEMO2'")))
      frm.tlbRipristina_ItemClick(frm.tlbRipristina, Nothing)
      Assert.True(frm.tlbCambioDitta.Enabled)
      oMenu.Moduli = 0
      CambiaDitta(frm, "DEMO")
      Assert.Equal("DEMO2", frm.DittaCorrente)
      Assert.StartsWith("Programma BNCGPRIN non abilitato per la ditta 'DEMO'", oApp.Messages.Last)
   End Sub

   ''' <summary>F1 on a field opens the help window with the program's page.</summary>
   <Fact>
   Public Sub F1_ApreLaGuidaDelProgramma()
      Dim frm As FRMCGPRIN = ApriForm()
      frm.edDatreg.Focus()
      Dim ctrl As Control = frm.edDatreg.Controls.OfType(Of TextBox).First
      Dim msg As Message = Message.Create(ctrl.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)
      GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {msg})
      Dim f As Form = Application.OpenForms.Cast(Of Form).Single(Function(x) x.Text = "Guida - FRMCGPRIN")
      Dim strTesto As String = f.Controls.OfType(Of TextBox).Single.Text
      Assert.StartsWith("GESTIONE PRIMA NOTA", strTesto)
      Assert.Contains("- Cambio ditta (Ctrl+D)", strTesto)
   End Sub
End Class
