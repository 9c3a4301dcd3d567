Partial Class FRMCGPNNO
    Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: Il codice tra la seguente riga e quella corrispondente sottostante
    '      può essere modificato mediante l'editor di Windows Form.
    Public Overridable Sub InitializeComponent()
        Me.cmdOk = New NTSButton
        Me.cmdAnnulla = New NTSButton
        Me.edDescr1 = New NTSTextBoxStr
        Me.edDescr2 = New NTSTextBoxStr
        Me.edDescr3 = New NTSTextBoxStr
        Me.edDescr4 = New NTSTextBoxStr
        Me.edDescr5 = New NTSTextBoxStr
        Me.edDescr6 = New NTSTextBoxStr
        Me.edDescr7 = New NTSTextBoxStr
        Me.edDescr8 = New NTSTextBoxStr
        Me.NtsPanel1 = New NTSPanel
        Me.lbDoganaIso = New NTSLabel
        Me.lbDogana = New NTSLabel
        Me.lbTdc = New NTSLabel
        Me.lbTde = New NTSLabel
        Me.edTde = New NTSTextBoxNum
        Me.edTdc = New NTSTextBoxNum
        Me.edIsoDogana = New NTSTextBoxStr
        Me.edDogana = New NTSTextBoxStr
        Me.fmRsm = New NTSGroupBox
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel1.SuspendLayout()
        CType(Me.edTde.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTdc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIsoDogana.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDogana.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmRsm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRsm.SuspendLayout()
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
        Me.cmdOk.ImagePath = ""
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(333, 6)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.NTSContextMenu = Nothing
        Me.cmdOk.Size = New System.Drawing.Size(76, 26)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "&Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImagePath = ""
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(333, 41)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.NTSContextMenu = Nothing
        Me.cmdAnnulla.Size = New System.Drawing.Size(76, 26)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'edDescr1
        '
        Me.edDescr1.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr1.Location = New System.Drawing.Point(5, 3)
        Me.edDescr1.Name = "edDescr1"
        Me.edDescr1.NTSDbField = ""
        Me.edDescr1.NTSForzaVisZoom = False
        Me.edDescr1.NTSOldValue = ""
        Me.edDescr1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr1.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr1.Properties.AutoHeight = False
        Me.edDescr1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr1.Properties.MaxLength = 65536
        Me.edDescr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr1.Size = New System.Drawing.Size(313, 20)
        Me.edDescr1.TabIndex = 2
        '
        'edDescr2
        '
        Me.edDescr2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr2.Location = New System.Drawing.Point(5, 29)
        Me.edDescr2.Name = "edDescr2"
        Me.edDescr2.NTSDbField = ""
        Me.edDescr2.NTSForzaVisZoom = False
        Me.edDescr2.NTSOldValue = ""
        Me.edDescr2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr2.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr2.Properties.AutoHeight = False
        Me.edDescr2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr2.Properties.MaxLength = 65536
        Me.edDescr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr2.Size = New System.Drawing.Size(313, 20)
        Me.edDescr2.TabIndex = 3
        '
        'edDescr3
        '
        Me.edDescr3.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr3.Location = New System.Drawing.Point(5, 55)
        Me.edDescr3.Name = "edDescr3"
        Me.edDescr3.NTSDbField = ""
        Me.edDescr3.NTSForzaVisZoom = False
        Me.edDescr3.NTSOldValue = ""
        Me.edDescr3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr3.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr3.Properties.AutoHeight = False
        Me.edDescr3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr3.Properties.MaxLength = 65536
        Me.edDescr3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr3.Size = New System.Drawing.Size(313, 20)
        Me.edDescr3.TabIndex = 4
        '
        'edDescr4
        '
        Me.edDescr4.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr4.Location = New System.Drawing.Point(5, 81)
        Me.edDescr4.Name = "edDescr4"
        Me.edDescr4.NTSDbField = ""
        Me.edDescr4.NTSForzaVisZoom = False
        Me.edDescr4.NTSOldValue = ""
        Me.edDescr4.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr4.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr4.Properties.AutoHeight = False
        Me.edDescr4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr4.Properties.MaxLength = 65536
        Me.edDescr4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr4.Size = New System.Drawing.Size(313, 20)
        Me.edDescr4.TabIndex = 5
        '
        'edDescr5
        '
        Me.edDescr5.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr5.Location = New System.Drawing.Point(5, 107)
        Me.edDescr5.Name = "edDescr5"
        Me.edDescr5.NTSDbField = ""
        Me.edDescr5.NTSForzaVisZoom = False
        Me.edDescr5.NTSOldValue = ""
        Me.edDescr5.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr5.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr5.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr5.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr5.Properties.AutoHeight = False
        Me.edDescr5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr5.Properties.MaxLength = 65536
        Me.edDescr5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr5.Size = New System.Drawing.Size(313, 20)
        Me.edDescr5.TabIndex = 6
        '
        'edDescr6
        '
        Me.edDescr6.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr6.Location = New System.Drawing.Point(5, 133)
        Me.edDescr6.Name = "edDescr6"
        Me.edDescr6.NTSDbField = ""
        Me.edDescr6.NTSForzaVisZoom = False
        Me.edDescr6.NTSOldValue = ""
        Me.edDescr6.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr6.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr6.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr6.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr6.Properties.AutoHeight = False
        Me.edDescr6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr6.Properties.MaxLength = 65536
        Me.edDescr6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr6.Size = New System.Drawing.Size(313, 20)
        Me.edDescr6.TabIndex = 7
        '
        'edDescr7
        '
        Me.edDescr7.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr7.Location = New System.Drawing.Point(5, 159)
        Me.edDescr7.Name = "edDescr7"
        Me.edDescr7.NTSDbField = ""
        Me.edDescr7.NTSForzaVisZoom = False
        Me.edDescr7.NTSOldValue = ""
        Me.edDescr7.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr7.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr7.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr7.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr7.Properties.AutoHeight = False
        Me.edDescr7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr7.Properties.MaxLength = 65536
        Me.edDescr7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr7.Size = New System.Drawing.Size(313, 20)
        Me.edDescr7.TabIndex = 8
        '
        'edDescr8
        '
        Me.edDescr8.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr8.Location = New System.Drawing.Point(5, 185)
        Me.edDescr8.Name = "edDescr8"
        Me.edDescr8.NTSDbField = ""
        Me.edDescr8.NTSForzaVisZoom = False
        Me.edDescr8.NTSOldValue = ""
        Me.edDescr8.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr8.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr8.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr8.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr8.Properties.AutoHeight = False
        Me.edDescr8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr8.Properties.MaxLength = 65536
        Me.edDescr8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr8.Size = New System.Drawing.Size(313, 20)
        Me.edDescr8.TabIndex = 9
        '
        'NtsPanel1
        '
        Me.NtsPanel1.AllowDrop = True
        Me.NtsPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel1.Appearance.Options.UseBackColor = True
        Me.NtsPanel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel1.Controls.Add(Me.fmRsm)
        Me.NtsPanel1.Controls.Add(Me.edDescr1)
        Me.NtsPanel1.Controls.Add(Me.edDescr8)
        Me.NtsPanel1.Controls.Add(Me.edDescr2)
        Me.NtsPanel1.Controls.Add(Me.edDescr7)
        Me.NtsPanel1.Controls.Add(Me.edDescr3)
        Me.NtsPanel1.Controls.Add(Me.edDescr6)
        Me.NtsPanel1.Controls.Add(Me.edDescr4)
        Me.NtsPanel1.Controls.Add(Me.edDescr5)
        Me.NtsPanel1.Location = New System.Drawing.Point(3, 3)
        Me.NtsPanel1.Name = "NtsPanel1"
        Me.NtsPanel1.NTSActiveTrasparency = True
        Me.NtsPanel1.Size = New System.Drawing.Size(324, 323)
        Me.NtsPanel1.TabIndex = 10
        Me.NtsPanel1.Text = "NtsPanel1"
        '
        'lbDoganaIso
        '
        Me.lbDoganaIso.AutoSize = True
        Me.lbDoganaIso.BackColor = System.Drawing.Color.Transparent
        Me.lbDoganaIso.Location = New System.Drawing.Point(0, 26)
        Me.lbDoganaIso.Name = "lbDoganaIso"
        Me.lbDoganaIso.NTSDbField = ""
        Me.lbDoganaIso.Size = New System.Drawing.Size(91, 13)
        Me.lbDoganaIso.TabIndex = 62
        Me.lbDoganaIso.Text = "Cod. ISO Dogana"
        Me.lbDoganaIso.Tooltip = ""
        Me.lbDoganaIso.UseMnemonic = False
        '
        'lbDogana
        '
        Me.lbDogana.AutoSize = True
        Me.lbDogana.BackColor = System.Drawing.Color.Transparent
        Me.lbDogana.Location = New System.Drawing.Point(0, 50)
        Me.lbDogana.Name = "lbDogana"
        Me.lbDogana.NTSDbField = ""
        Me.lbDogana.Size = New System.Drawing.Size(70, 13)
        Me.lbDogana.TabIndex = 63
        Me.lbDogana.Text = "Cod. Dogana"
        Me.lbDogana.Tooltip = ""
        Me.lbDogana.UseMnemonic = False
        '
        'lbTdc
        '
        Me.lbTdc.AutoSize = True
        Me.lbTdc.BackColor = System.Drawing.Color.Transparent
        Me.lbTdc.Location = New System.Drawing.Point(0, 75)
        Me.lbTdc.Name = "lbTdc"
        Me.lbTdc.NTSDbField = ""
        Me.lbTdc.Size = New System.Drawing.Size(56, 13)
        Me.lbTdc.TabIndex = 64
        Me.lbTdc.Text = "Dazio TDC"
        Me.lbTdc.Tooltip = ""
        Me.lbTdc.UseMnemonic = False
        '
        'lbTde
        '
        Me.lbTde.AutoSize = True
        Me.lbTde.BackColor = System.Drawing.Color.Transparent
        Me.lbTde.Location = New System.Drawing.Point(0, 98)
        Me.lbTde.Name = "lbTde"
        Me.lbTde.NTSDbField = ""
        Me.lbTde.Size = New System.Drawing.Size(55, 13)
        Me.lbTde.TabIndex = 65
        Me.lbTde.Text = "Dazio TDE"
        Me.lbTde.Tooltip = ""
        Me.lbTde.UseMnemonic = False
        '
        'edTde
        '
        Me.edTde.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTde.EditValue = "0"
        Me.edTde.Location = New System.Drawing.Point(211, 95)
        Me.edTde.Name = "edTde"
        Me.edTde.NTSDbField = ""
        Me.edTde.NTSFormat = "0"
        Me.edTde.NTSForzaVisZoom = False
        Me.edTde.NTSOldValue = "0"
        Me.edTde.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTde.Properties.Appearance.Options.UseBackColor = True
        Me.edTde.Properties.Appearance.Options.UseTextOptions = True
        Me.edTde.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTde.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTde.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTde.Properties.AutoHeight = False
        Me.edTde.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edTde.Properties.MaxLength = 65536
        Me.edTde.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTde.Size = New System.Drawing.Size(104, 20)
        Me.edTde.TabIndex = 81
        '
        'edTdc
        '
        Me.edTdc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTdc.EditValue = "0"
        Me.edTdc.Location = New System.Drawing.Point(211, 71)
        Me.edTdc.Name = "edTdc"
        Me.edTdc.NTSDbField = ""
        Me.edTdc.NTSFormat = "0"
        Me.edTdc.NTSForzaVisZoom = False
        Me.edTdc.NTSOldValue = "0"
        Me.edTdc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTdc.Properties.Appearance.Options.UseBackColor = True
        Me.edTdc.Properties.Appearance.Options.UseTextOptions = True
        Me.edTdc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTdc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTdc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTdc.Properties.AutoHeight = False
        Me.edTdc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edTdc.Properties.MaxLength = 65536
        Me.edTdc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTdc.Size = New System.Drawing.Size(104, 20)
        Me.edTdc.TabIndex = 82
        '
        'edIsoDogana
        '
        Me.edIsoDogana.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIsoDogana.EditValue = ""
        Me.edIsoDogana.Location = New System.Drawing.Point(211, 23)
        Me.edIsoDogana.Name = "edIsoDogana"
        Me.edIsoDogana.NTSDbField = ""
        Me.edIsoDogana.NTSForzaVisZoom = False
        Me.edIsoDogana.NTSOldValue = ""
        Me.edIsoDogana.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edIsoDogana.Properties.Appearance.Options.UseBackColor = True
        Me.edIsoDogana.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIsoDogana.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIsoDogana.Properties.AutoHeight = False
        Me.edIsoDogana.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edIsoDogana.Properties.MaxLength = 65536
        Me.edIsoDogana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIsoDogana.Size = New System.Drawing.Size(45, 20)
        Me.edIsoDogana.TabIndex = 83
        '
        'edDogana
        '
        Me.edDogana.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDogana.EditValue = ""
        Me.edDogana.Location = New System.Drawing.Point(211, 47)
        Me.edDogana.Name = "edDogana"
        Me.edDogana.NTSDbField = ""
        Me.edDogana.NTSForzaVisZoom = False
        Me.edDogana.NTSOldValue = ""
        Me.edDogana.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDogana.Properties.Appearance.Options.UseBackColor = True
        Me.edDogana.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDogana.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDogana.Properties.AutoHeight = False
        Me.edDogana.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDogana.Properties.MaxLength = 65536
        Me.edDogana.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDogana.Size = New System.Drawing.Size(104, 20)
        Me.edDogana.TabIndex = 84
        '
        'fmRsm
        '
        Me.fmRsm.AllowDrop = True
        Me.fmRsm.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRsm.Appearance.Options.UseBackColor = True
        Me.fmRsm.Controls.Add(Me.lbDoganaIso)
        Me.fmRsm.Controls.Add(Me.edDogana)
        Me.fmRsm.Controls.Add(Me.lbDogana)
        Me.fmRsm.Controls.Add(Me.edIsoDogana)
        Me.fmRsm.Controls.Add(Me.lbTdc)
        Me.fmRsm.Controls.Add(Me.edTdc)
        Me.fmRsm.Controls.Add(Me.lbTde)
        Me.fmRsm.Controls.Add(Me.edTde)
        Me.fmRsm.Location = New System.Drawing.Point(3, 207)
        Me.fmRsm.Name = "fmRsm"
        Me.fmRsm.Size = New System.Drawing.Size(318, 116)
        Me.fmRsm.TabIndex = 11
        Me.fmRsm.Text = "RSM Dati aggiuntivi Import/Export"
        '
        'FRMCGPNNO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(413, 328)
        Me.Controls.Add(Me.NtsPanel1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGPNNO"
        Me.Text = "ULTERIORE DESCRIZIONE REGISTRAZ. CONTABILE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel1.ResumeLayout(False)
        CType(Me.edTde.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTdc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIsoDogana.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDogana.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRsm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRsm.ResumeLayout(False)
        Me.fmRsm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdOk As NTSButton
    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents edDescr1 As NTSTextBoxStr
    Public WithEvents edDescr2 As NTSTextBoxStr
    Public WithEvents edDescr3 As NTSTextBoxStr
    Public WithEvents edDescr4 As NTSTextBoxStr
    Public WithEvents edDescr5 As NTSTextBoxStr
    Public WithEvents edDescr6 As NTSTextBoxStr
    Public WithEvents edDescr7 As NTSTextBoxStr
    Public WithEvents edDescr8 As NTSTextBoxStr
    Public WithEvents NtsPanel1 As NTSPanel
    Public WithEvents lbTde As NTSLabel
    Public WithEvents lbTdc As NTSLabel
    Public WithEvents lbDogana As NTSLabel
    Public WithEvents lbDoganaIso As NTSLabel
    Public WithEvents edTdc As NTSTextBoxNum
    Public WithEvents edTde As NTSTextBoxNum
    Public WithEvents edDogana As NTSTextBoxStr
    Public WithEvents edIsoDogana As NTSTextBoxStr
    Public WithEvents fmRsm As NTSGroupBox
#End Region

End Class
