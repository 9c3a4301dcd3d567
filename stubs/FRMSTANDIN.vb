' Stands in for the programs of the suite that are not in this build (RunChild / OpenChildGest of a program
' that is not here): it shows the program, caption, company and the parameters it was handed, and does nothing else.
Namespace SytaVan.Stubs
   Public Class FRMSTANDIN
      Inherits Form

      Public ReadOnly Property Programma As String
      Public ReadOnly Property Caption As String
      Public ReadOnly Property Ditta As String
      Public ReadOnly Property Parametri As String()
      Public ReadOnly lbInfo As New Label
      Public ReadOnly lsParametri As New ListBox
      Public ReadOnly cmdChiudi As New Button

      Public Sub New(ByVal strProgramma As String, ByVal strCaption As String, ByVal strDitta As String, ByVal strParametri As String())
         Programma = strProgramma
         Caption = strCaption
         Ditta = strDitta
         Parametri = If(strParametri, New String() {})
         Text = If(strCaption <> "", strCaption, strProgramma) & " (non disponibile)"
         ClientSize = New Size(480, 300)
         StartPosition = FormStartPosition.CenterParent
         MinimizeBox = False
         MaximizeBox = False
         lbInfo.Dock = DockStyle.Top
         lbInfo.Height = 60
         lbInfo.Text = "Il programma '" & strProgramma & "' non fa parte di questa versione." & vbCrLf &
                       "Titolo: " & strCaption & vbCrLf & "Ditta: " & strDitta & vbCrLf & "Parametri ricevuti:"
         lsParametri.Dock = DockStyle.Fill
         lsParametri.Items.AddRange(Parametri)
         cmdChiudi.Text = "Chiudi"
         cmdChiudi.Dock = DockStyle.Bottom
         cmdChiudi.DialogResult = DialogResult.Cancel
         CancelButton = cmdChiudi
         Controls.Add(lsParametri)
         Controls.Add(lbInfo)
         Controls.Add(cmdChiudi)
      End Sub
   End Class
End Namespace
