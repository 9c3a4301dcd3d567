Partial Class FRMCGSPRO
    Inherits FRM__CHIL

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è richiesta da  Progettazione Windows Form
    'Può essere modificata in Progettazione Windows form.
    'Non modificarla nell'editor del codice.
    Private components As System.ComponentModel.IContainer
    Public WithEvents edNumprot As NTSTextBoxNum
    Public WithEvents edSerie As NTSTextBoxStr
    Public WithEvents cbTiporeg As NTSComboBox
    Public WithEvents edNumereg As NTSTextBoxNum
    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents cmdOk As NTSButton
    Public WithEvents Label3 As NTSLabel
    Public WithEvents Label2 As NTSLabel
    Public WithEvents Label1 As NTSLabel
    Public WithEvents Label0 As NTSLabel
    Public WithEvents NtsPanel1 As NTSPanel
    Public WithEvents edAnnoIva As NTSTextBoxNum
    Public WithEvents lbAnnoIva As NTSLabel

    Public Overridable Sub InitializeComponent()
        Me.edNumprot = New SytaVan.NTSTextBoxNum
        Me.edSerie = New SytaVan.NTSTextBoxStr
        Me.cbTiporeg = New SytaVan.NTSComboBox
        Me.edNumereg = New SytaVan.NTSTextBoxNum
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdOk = New SytaVan.NTSButton
        Me.Label3 = New SytaVan.NTSLabel
        Me.Label2 = New SytaVan.NTSLabel
        Me.Label1 = New SytaVan.NTSLabel
        Me.Label0 = New SytaVan.NTSLabel
        Me.NtsPanel1 = New SytaVan.NTSPanel
        Me.edAnnoIva = New SytaVan.NTSTextBoxNum
        Me.lbAnnoIva = New SytaVan.NTSLabel
        CType(Me.edNumprot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edSerie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTiporeg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumereg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel1.SuspendLayout()
        CType(Me.edAnnoIva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Nothing
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'Nothing
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'edNumprot
        '
        Me.edNumprot.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumprot.EditValue = "0"
        Me.edNumprot.Location = New System.Drawing.Point(100, 53)
        Me.edNumprot.Name = "edNumprot"
        Me.edNumprot.NTSDbField = ""
        Me.edNumprot.NTSFormat = "0"
        Me.edNumprot.NTSForzaVisZoom = False
        Me.edNumprot.NTSOldValue = ""
        Me.edNumprot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumprot.Properties.Appearance.Options.UseBackColor = True
        Me.edNumprot.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumprot.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumprot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumprot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumprot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumprot.Properties.MaxLength = 9
        Me.edNumprot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumprot.Size = New System.Drawing.Size(120, 20)
        Me.edNumprot.TabIndex = 8
        '
        'edSerie
        '
        Me.edSerie.Cursor = System.Windows.Forms.Cursors.Default
        Me.edSerie.EditValue = " "
        Me.edSerie.Location = New System.Drawing.Point(175, 27)
        Me.edSerie.Name = "edSerie"
        Me.edSerie.NTSDbField = ""
        Me.edSerie.NTSForzaVisZoom = False
        Me.edSerie.NTSOldValue = " "
        Me.edSerie.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edSerie.Properties.Appearance.Options.UseBackColor = True
        Me.edSerie.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edSerie.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edSerie.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edSerie.Properties.MaxLength = 1
        Me.edSerie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edSerie.Size = New System.Drawing.Size(45, 20)
        Me.edSerie.TabIndex = 0
        '
        'cbTiporeg
        '
        Me.cbTiporeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTiporeg.DataSource = Nothing
        Me.cbTiporeg.DisplayMember = ""
        Me.cbTiporeg.Location = New System.Drawing.Point(100, 1)
        Me.cbTiporeg.Name = "cbTiporeg"
        Me.cbTiporeg.NTSDbField = ""
        Me.cbTiporeg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbTiporeg.Properties.Appearance.Options.UseBackColor = True
        Me.cbTiporeg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTiporeg.Properties.DropDownRows = 30
        Me.cbTiporeg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbTiporeg.SelectedValue = ""
        Me.cbTiporeg.Size = New System.Drawing.Size(120, 20)
        Me.cbTiporeg.TabIndex = 0
        Me.cbTiporeg.ValueMember = ""
        '
        'edNumereg
        '
        Me.edNumereg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumereg.EditValue = "1"
        Me.edNumereg.Location = New System.Drawing.Point(100, 27)
        Me.edNumereg.Name = "edNumereg"
        Me.edNumereg.NTSDbField = ""
        Me.edNumereg.NTSFormat = "0"
        Me.edNumereg.NTSForzaVisZoom = False
        Me.edNumereg.NTSOldValue = "1"
        Me.edNumereg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumereg.Properties.Appearance.Options.UseBackColor = True
        Me.edNumereg.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumereg.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumereg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumereg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumereg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumereg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumereg.Size = New System.Drawing.Size(33, 20)
        Me.edNumereg.TabIndex = 0
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(238, 37)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(105, 22)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'cmdOk
        '
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(238, 8)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(105, 22)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(0, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.NTSDbField = ""
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Numero protocollo"
        Me.Label3.Tooltip = ""
        Me.Label3.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(140, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.NTSDbField = ""
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Serie"
        Me.Label2.Tooltip = ""
        Me.Label2.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(0, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.NTSDbField = ""
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Numero registro"
        Me.Label1.Tooltip = ""
        Me.Label1.UseMnemonic = False
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Location = New System.Drawing.Point(0, 1)
        Me.Label0.Name = "Label0"
        Me.Label0.NTSDbField = ""
        Me.Label0.Size = New System.Drawing.Size(67, 13)
        Me.Label0.TabIndex = 6
        Me.Label0.Text = "Tipo registro"
        Me.Label0.Tooltip = ""
        Me.Label0.UseMnemonic = False
        '
        'NtsPanel1
        '
        Me.NtsPanel1.AllowDrop = True
        Me.NtsPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel1.Appearance.Options.UseBackColor = True
        Me.NtsPanel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel1.Controls.Add(Me.edAnnoIva)
        Me.NtsPanel1.Controls.Add(Me.lbAnnoIva)
        Me.NtsPanel1.Controls.Add(Me.Label0)
        Me.NtsPanel1.Controls.Add(Me.edNumereg)
        Me.NtsPanel1.Controls.Add(Me.Label1)
        Me.NtsPanel1.Controls.Add(Me.edSerie)
        Me.NtsPanel1.Controls.Add(Me.Label2)
        Me.NtsPanel1.Controls.Add(Me.cbTiporeg)
        Me.NtsPanel1.Controls.Add(Me.Label3)
        Me.NtsPanel1.Controls.Add(Me.edNumprot)
        Me.NtsPanel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel1.Location = New System.Drawing.Point(2, 8)
        Me.NtsPanel1.Name = "NtsPanel1"
        Me.NtsPanel1.NTSActiveTrasparency = True
        Me.NtsPanel1.Size = New System.Drawing.Size(230, 143)
        Me.NtsPanel1.TabIndex = 9
        Me.NtsPanel1.Text = "NtsPanel1"
        '
        'edAnnoIva
        '
        Me.edAnnoIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnnoIva.EditValue = "2008"
        Me.edAnnoIva.Location = New System.Drawing.Point(100, 79)
        Me.edAnnoIva.Name = "edAnnoIva"
        Me.edAnnoIva.NTSDbField = ""
        Me.edAnnoIva.NTSFormat = "0"
        Me.edAnnoIva.NTSForzaVisZoom = False
        Me.edAnnoIva.NTSOldValue = "2008"
        Me.edAnnoIva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnnoIva.Properties.Appearance.Options.UseBackColor = True
        Me.edAnnoIva.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnnoIva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnnoIva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnnoIva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnnoIva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAnnoIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnnoIva.Size = New System.Drawing.Size(41, 20)
        Me.edAnnoIva.TabIndex = 11
        '
        'lbAnnoIva
        '
        Me.lbAnnoIva.AutoSize = True
        Me.lbAnnoIva.BackColor = System.Drawing.Color.Transparent
        Me.lbAnnoIva.Location = New System.Drawing.Point(0, 82)
        Me.lbAnnoIva.Name = "lbAnnoIva"
        Me.lbAnnoIva.NTSDbField = ""
        Me.lbAnnoIva.Size = New System.Drawing.Size(52, 13)
        Me.lbAnnoIva.TabIndex = 10
        Me.lbAnnoIva.Text = "Anno IVA"
        Me.lbAnnoIva.Tooltip = ""
        Me.lbAnnoIva.UseMnemonic = False
        '
        'FRMCGSPRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(346, 116)
        Me.Controls.Add(Me.NtsPanel1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGSPRO"
        Me.Text = "DATI REGISTRAZIONE CONTABILE"
        CType(Me.edNumprot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edSerie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTiporeg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNumereg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel1.ResumeLayout(False)
        Me.NtsPanel1.PerformLayout()
        CType(Me.edAnnoIva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
