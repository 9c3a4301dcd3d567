Partial Class FRMCGFILE
   Inherits FRM__CHIL

   'Form prevede il metodo Dispose per pulire l'elenco dei componenti.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
         If disposing AndAlso components IsNot Nothing Then
               components.Dispose()
         End If
         MyBase.Dispose(disposing)
   End Sub


   'Richiesto da Progettazione Windows Form
   Private components As System.ComponentModel.IContainer

   Public WithEvents cmdAnnulla As SytaVan.NTSButton
   Public WithEvents cmdOk As SytaVan.NTSButton
   Public WithEvents lbFile As SytaVan.NTSLabel
   Public WithEvents edFile As SytaVan.NTSTextBoxStr
   'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
   'Può essere modificata utilizzando Progettazione Windows Form.  Non modificarla usando 
   'l'editor del codice.
   Public Overridable Sub InitializeComponent()
      Me.cmdAnnulla = New SytaVan.NTSButton
      Me.cmdOk = New SytaVan.NTSButton
      Me.lbFile = New SytaVan.NTSLabel
      Me.edFile = New SytaVan.NTSTextBoxStr
      CType(Me.edFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'cmdAnnulla
      '
      Me.cmdAnnulla.Location = New System.Drawing.Point(379, 43)
      Me.cmdAnnulla.Name = "cmdAnnulla"
      Me.cmdAnnulla.Size = New System.Drawing.Size(105, 22)
      Me.cmdAnnulla.TabIndex = 1
      Me.cmdAnnulla.Text = "&Annulla"
      '
      'cmdOk
      '
      Me.cmdOk.Location = New System.Drawing.Point(263, 43)
      Me.cmdOk.Name = "cmdOk"
      Me.cmdOk.Size = New System.Drawing.Size(105, 22)
      Me.cmdOk.TabIndex = 2
      Me.cmdOk.Text = "&Conferma"
      '
      'lbFile
      '
      Me.lbFile.AutoSize = True
      Me.lbFile.BackColor = System.Drawing.Color.Transparent
      Me.lbFile.Location = New System.Drawing.Point(11, 11)
      Me.lbFile.Name = "lbFile"
      Me.lbFile.NTSDbField = ""
      Me.lbFile.Size = New System.Drawing.Size(125, 13)
      Me.lbFile.TabIndex = 3
      Me.lbFile.Text = "Percorso e nome del file:"
      '
      'edFile
      '
      Me.edFile.Cursor = System.Windows.Forms.Cursors.Default
      Me.edFile.Location = New System.Drawing.Point(142, 8)
      Me.edFile.Name = "edFile"
      Me.edFile.NTSDbField = ""
      Me.edFile.NTSForzaVisZoom = False
      Me.edFile.NTSOldValue = ""
      Me.edFile.Properties.Appearance.BackColor = System.Drawing.Color.White
      Me.edFile.Properties.Appearance.Options.UseBackColor = True
      Me.edFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
      Me.edFile.Properties.MaxLength = 65536
      Me.edFile.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.edFile.Size = New System.Drawing.Size(342, 20)
      Me.edFile.TabIndex = 4
      '
      'FRMCGDESI
      '
      Me.ClientSize = New System.Drawing.Size(493, 77)
      Me.Controls.Add(Me.edFile)
      Me.Controls.Add(Me.lbFile)
      Me.Controls.Add(Me.cmdAnnulla)
      Me.Controls.Add(Me.cmdOk)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FRMCGDESI"
      Me.Text = "Seleziona file"
      CType(Me.edFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
End Class
