''' <summary>The start: the journal entry opened the way the menu opens it, in front of the licence.</summary>
Public Class AvvioTests
   Inherits TestBase

   <Fact>
   Public Sub WithoutLicenceTheJournalEntrySaysWhyAndCloses()
      Dim nAperte As Integer = Application.OpenForms.OfType(Of FRMCGPRIN)().Count
      Dim oMenuSenzaLicenza As New CLE__MENU(oApp)
      oMenuSenzaLicenza.RunChild("SytaVan", "FRMCGPRIN", "Gestione prima nota", "DEMO", "", "BNCGPRIN", New CLE__CLDP, "", False, True)
      Application.DoEvents()
      Assert.Contains(oApp.Messages, Function(s) s.Contains("non abilitato"))
      Assert.Equal(nAperte, Application.OpenForms.OfType(Of FRMCGPRIN)().Count)
   End Sub
End Class
