Imports System.Configuration

Namespace My
   ''' <summary>
   ''' The start: the application and menu objects from the program's settings (App.config), then the journal-entry
   ''' program opened the way the menu opens any program.
   ''' </summary>
   Partial Friend Class MyApplication
      Protected Overrides Sub OnCreateMainForm()
         Dim strDb As String = Impostazione("Database", "SytaVan.db")
         If Not IO.Path.IsPathRooted(strDb) Then strDb = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strDb)
         Dim oApp As New CLE__APP(strDb, Impostazione("Ditta", "DEMO"), Impostazione("Utente", Environment.UserName))
         Dim oMenu As New CLE__MENU(oApp)
         oMenu.RunChild("SytaVan", "FRMCGPRIN", "Gestione prima nota", oApp.Ditta, "", "BNCGPRIN", New CLE__CLDP, "", False, True)
         For Each frm As Form In Application.OpenForms
            MainForm = frm
         Next
         If MainForm Is Nothing Then Environment.Exit(1)
      End Sub

      Private Shared Function Impostazione(ByVal strKey As String, ByVal strDefault As String) As String
         Dim strValue As String = ConfigurationManager.AppSettings(strKey)
         Return If(String.IsNullOrEmpty(strValue), strDefault, strValue)
      End Function
   End Class
End Namespace
