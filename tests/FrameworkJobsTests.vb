Imports SytaVan.Stubs

''' <summary>Jobs of FRMCGPRIN that the framework joins: open an account's record from a field, switch company, help (F1).</summary>
Public Class FrameworkJobsTests
   Inherits TestBase

   Private Function ApriForm() As FRMCGPRIN
      oMenu.Moduli = 1 : oMenu.ModuliExt = 1024
      Dim frm As FRMCGPRIN = Apri(Of FRMCGPRIN)()
      frm.edDatreg.Text = "10/03/2026"
      Return frm
   End Function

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
End Class
