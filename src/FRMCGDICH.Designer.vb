Partial Class FRMCGDICH
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdOk As NTSButton
    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents fmDichiarazioni As NTSGroupBox
    Public WithEvents lbDinumero As NTSLabel
    Public WithEvents edDianno As NTSTextBoxNum
    Public WithEvents edDinumero As NTSTextBoxNum
    Public WithEvents lbDianno As NTSLabel
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overridable Sub InitializeComponent()
        Me.cmdOk = New NTSButton
        Me.cmdAnnulla = New NTSButton
        Me.fmDichiarazioni = New NTSGroupBox
        Me.lbDinumero = New NTSLabel
        Me.edDianno = New NTSTextBoxNum
        Me.edDinumero = New NTSTextBoxNum
        Me.lbDianno = New NTSLabel
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmDichiarazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDichiarazioni.SuspendLayout()
        CType(Me.edDianno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDinumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'cmdOk
        '
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(233, 14)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.NTSContextMenu = Nothing
        Me.cmdOk.Size = New System.Drawing.Size(76, 24)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "&Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(233, 40)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.NTSContextMenu = Nothing
        Me.cmdAnnulla.Size = New System.Drawing.Size(76, 24)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'fmDichiarazioni
        '
        Me.fmDichiarazioni.AllowDrop = True
        Me.fmDichiarazioni.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDichiarazioni.Appearance.Options.UseBackColor = True
        Me.fmDichiarazioni.Controls.Add(Me.lbDinumero)
        Me.fmDichiarazioni.Controls.Add(Me.edDianno)
        Me.fmDichiarazioni.Controls.Add(Me.edDinumero)
        Me.fmDichiarazioni.Controls.Add(Me.lbDianno)
        Me.fmDichiarazioni.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDichiarazioni.Location = New System.Drawing.Point(12, 8)
        Me.fmDichiarazioni.Name = "fmDichiarazioni"
        Me.fmDichiarazioni.ShowCaption = False
        Me.fmDichiarazioni.Size = New System.Drawing.Size(205, 65)
        Me.fmDichiarazioni.TabIndex = 110
        '
        'lbDinumero
        '
        Me.lbDinumero.AutoSize = True
        Me.lbDinumero.BackColor = System.Drawing.Color.Transparent
        Me.lbDinumero.Location = New System.Drawing.Point(5, 39)
        Me.lbDinumero.Name = "lbDinumero"
        Me.lbDinumero.NTSDbField = ""
        Me.lbDinumero.Size = New System.Drawing.Size(44, 13)
        Me.lbDinumero.TabIndex = 135
        Me.lbDinumero.Text = "Numero"
        Me.lbDinumero.Tooltip = ""
        Me.lbDinumero.UseMnemonic = False
        '
        'edDianno
        '
        Me.edDianno.AllowDrop = True
        Me.edDianno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDianno.EditValue = "2008"
        Me.edDianno.Location = New System.Drawing.Point(64, 10)
        Me.edDianno.Name = "edDianno"
        Me.edDianno.NTSDbField = ""
        Me.edDianno.NTSFormat = "0"
        Me.edDianno.NTSForzaVisZoom = False
        Me.edDianno.NTSOldValue = "2008"
        Me.edDianno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDianno.Properties.Appearance.Options.UseBackColor = True
        Me.edDianno.Properties.Appearance.Options.UseTextOptions = True
        Me.edDianno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edDianno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDianno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDianno.Properties.AutoHeight = False
        Me.edDianno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDianno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDianno.Size = New System.Drawing.Size(61, 20)
        Me.edDianno.TabIndex = 134
        Me.edDianno.TextDec = New Decimal(New Integer() {2008, 0, 0, 0})
        Me.edDianno.TextInt = 2008
        '
        'edDinumero
        '
        Me.edDinumero.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDinumero.EditValue = "0"
        Me.edDinumero.Location = New System.Drawing.Point(64, 36)
        Me.edDinumero.Name = "edDinumero"
        Me.edDinumero.NTSDbField = ""
        Me.edDinumero.NTSFormat = "0"
        Me.edDinumero.NTSForzaVisZoom = False
        Me.edDinumero.NTSOldValue = ""
        Me.edDinumero.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDinumero.Properties.Appearance.Options.UseBackColor = True
        Me.edDinumero.Properties.Appearance.Options.UseTextOptions = True
        Me.edDinumero.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edDinumero.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDinumero.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDinumero.Properties.AutoHeight = False
        Me.edDinumero.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDinumero.Properties.MaxLength = 65536
        Me.edDinumero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDinumero.Size = New System.Drawing.Size(108, 20)
        Me.edDinumero.TabIndex = 133
        Me.edDinumero.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDinumero.TextInt = 0
        '
        'lbDianno
        '
        Me.lbDianno.AutoSize = True
        Me.lbDianno.BackColor = System.Drawing.Color.Transparent
        Me.lbDianno.Location = New System.Drawing.Point(5, 13)
        Me.lbDianno.Name = "lbDianno"
        Me.lbDianno.NTSDbField = ""
        Me.lbDianno.Size = New System.Drawing.Size(32, 13)
        Me.lbDianno.TabIndex = 132
        Me.lbDianno.Text = "Anno"
        Me.lbDianno.Tooltip = ""
        Me.lbDianno.UseMnemonic = False
        '
        'FRMCGDICH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(321, 81)
        Me.Controls.Add(Me.fmDichiarazioni)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGDICH"
        Me.Text = "DICHIARAZIONI D'INTENTO"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmDichiarazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmDichiarazioni.ResumeLayout(False)
        Me.fmDichiarazioni.PerformLayout()
        CType(Me.edDianno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDinumero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
