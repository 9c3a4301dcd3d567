''' <summary>The start: the journal entry opened the way the menu opens it, in front of the licence.</summary>
Public Class AvvioTests
   Inherits TestBase

   <Fact>
   Public Sub WithoutLicenceTheJournalEntrySaysWhyAndCloses()
      Dim oMenuSenzaLicenza As New CLE__MENU(oApp)
      oMenuSenzaLicenza.RunChild("SytaVan", "FRMCGPRIN", "Gestione prima nota", "DEMO", "", "BNCGPRIN", New CLE__CLDP, "", False, True)
      Application.DoEvents()
      Assert.Contains(oApp.Messages, Function(s) s.Contains("non abilitato"))
      Assert.Empty(Application.OpenForms.OfType(Of FRMCGPRIN)().Where(Function(f) f.Visible))
   End Sub
End Class
