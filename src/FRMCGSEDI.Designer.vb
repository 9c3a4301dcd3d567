Partial Class FRMCGSEDI
    Inherits SytaVan.FRM__CHIL

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public WithEvents edNumero As SytaVan.NTSTextBoxNum
    Public WithEvents cbTipopag As SytaVan.NTSComboBox
    Public WithEvents edAnno As SytaVan.NTSTextBoxNum
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents lbNumdist As SytaVan.NTSLabel
    Public WithEvents lbAnndist As SytaVan.NTSLabel
    Public WithEvents lbTipopag As SytaVan.NTSLabel
    Public WithEvents NtsPanel1 As SytaVan.NTSPanel
    Public WithEvents lbDatScadA As SytaVan.NTSLabel
    Public WithEvents lbDatScadDa As SytaVan.NTSLabel
    Public WithEvents edDatScadA As SytaVan.NTSTextBoxData
    Public WithEvents edDatScadDa As SytaVan.NTSTextBoxData
    Public WithEvents edBanca As SytaVan.NTSTextBoxNum
    Public WithEvents ckBanca As SytaVan.NTSCheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public Overridable Sub InitializeComponent()
        Me.edNumero = New SytaVan.NTSTextBoxNum
        Me.cbTipopag = New SytaVan.NTSComboBox
        Me.edAnno = New SytaVan.NTSTextBoxNum
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdOk = New SytaVan.NTSButton
        Me.lbNumdist = New SytaVan.NTSLabel
        Me.lbAnndist = New SytaVan.NTSLabel
        Me.lbTipopag = New SytaVan.NTSLabel
        Me.NtsPanel1 = New SytaVan.NTSPanel
        Me.edBanca = New SytaVan.NTSTextBoxNum
        Me.edDatScadA = New SytaVan.NTSTextBoxData
        Me.ckBanca = New SytaVan.NTSCheckBox
        Me.edDatScadDa = New SytaVan.NTSTextBoxData
        Me.lbDatScadA = New SytaVan.NTSLabel
        Me.lbDatScadDa = New SytaVan.NTSLabel
        CType(Me.edNumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTipopag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel1.SuspendLayout()
        CType(Me.edBanca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatScadA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckBanca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatScadDa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.frmAuto.Appearance.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'edNumero
        '
        Me.edNumero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edNumero.EditValue = "0"
        Me.edNumero.Location = New System.Drawing.Point(100, 53)
        Me.edNumero.Name = "edNumero"
        Me.edNumero.NTSDbField = ""
        Me.edNumero.NTSFormat = "0"
        Me.edNumero.NTSForzaVisZoom = False
        Me.edNumero.NTSOldValue = ""
        Me.edNumero.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumero.Properties.Appearance.Options.UseBackColor = True
        Me.edNumero.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumero.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumero.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumero.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumero.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.edNumero.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 9
        Me.edNumero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumero.Size = New System.Drawing.Size(120, 20)
        Me.edNumero.TabIndex = 8
        '
        'cbTipopag
        '
        Me.cbTipopag.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTipopag.DataSource = Nothing
        Me.cbTipopag.DisplayMember = ""
        Me.cbTipopag.Location = New System.Drawing.Point(100, 1)
        Me.cbTipopag.Name = "cbTipopag"
        Me.cbTipopag.NTSDbField = ""
        Me.cbTipopag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbTipopag.Properties.Appearance.Options.UseBackColor = True
        Me.cbTipopag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTipopag.Properties.DropDownRows = 30
        Me.cbTipopag.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTipopag.SelectedValue = ""
        Me.cbTipopag.Size = New System.Drawing.Size(120, 20)
        Me.cbTipopag.TabIndex = 0
        Me.cbTipopag.ValueMember = ""
        '
        'edAnno
        '
        Me.edAnno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnno.EditValue = "1"
        Me.edAnno.Location = New System.Drawing.Point(100, 27)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.NTSDbField = ""
        Me.edAnno.NTSFormat = "0"
        Me.edAnno.NTSForzaVisZoom = False
        Me.edAnno.NTSOldValue = "1"
        Me.edAnno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnno.Properties.Appearance.Options.UseBackColor = True
        Me.edAnno.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAnno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnno.Size = New System.Drawing.Size(120, 20)
        Me.edAnno.TabIndex = 0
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
        'lbNumdist
        '
        Me.lbNumdist.AutoSize = True
        Me.lbNumdist.BackColor = System.Drawing.Color.Transparent
        Me.lbNumdist.Location = New System.Drawing.Point(3, 56)
        Me.lbNumdist.Name = "lbNumdist"
        Me.lbNumdist.NTSDbField = ""
        Me.lbNumdist.Size = New System.Drawing.Size(82, 13)
        Me.lbNumdist.TabIndex = 3
        Me.lbNumdist.Text = "Numero distinta"
        Me.lbNumdist.Tooltip = ""
        Me.lbNumdist.UseMnemonic = False
        '
        'lbAnndist
        '
        Me.lbAnndist.AutoSize = True
        Me.lbAnndist.BackColor = System.Drawing.Color.Transparent
        Me.lbAnndist.Location = New System.Drawing.Point(3, 30)
        Me.lbAnndist.Name = "lbAnndist"
        Me.lbAnndist.NTSDbField = ""
        Me.lbAnndist.Size = New System.Drawing.Size(70, 13)
        Me.lbAnndist.TabIndex = 5
        Me.lbAnndist.Text = "Anno distinta"
        Me.lbAnndist.Tooltip = ""
        Me.lbAnndist.UseMnemonic = False
        '
        'lbTipopag
        '
        Me.lbTipopag.AutoSize = True
        Me.lbTipopag.BackColor = System.Drawing.Color.Transparent
        Me.lbTipopag.Location = New System.Drawing.Point(3, 1)
        Me.lbTipopag.Name = "lbTipopag"
        Me.lbTipopag.NTSDbField = ""
        Me.lbTipopag.Size = New System.Drawing.Size(84, 13)
        Me.lbTipopag.TabIndex = 6
        Me.lbTipopag.Text = "Tipo pagamento"
        Me.lbTipopag.Tooltip = ""
        Me.lbTipopag.UseMnemonic = False
        '
        'NtsPanel1
        '
        Me.NtsPanel1.AllowDrop = True
        Me.NtsPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.NtsPanel1.Appearance.Options.UseBackColor = True
        Me.NtsPanel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPanel1.Controls.Add(Me.edBanca)
        Me.NtsPanel1.Controls.Add(Me.edDatScadA)
        Me.NtsPanel1.Controls.Add(Me.ckBanca)
        Me.NtsPanel1.Controls.Add(Me.edDatScadDa)
        Me.NtsPanel1.Controls.Add(Me.lbDatScadA)
        Me.NtsPanel1.Controls.Add(Me.lbDatScadDa)
        Me.NtsPanel1.Controls.Add(Me.lbTipopag)
        Me.NtsPanel1.Controls.Add(Me.edAnno)
        Me.NtsPanel1.Controls.Add(Me.lbAnndist)
        Me.NtsPanel1.Controls.Add(Me.cbTipopag)
        Me.NtsPanel1.Controls.Add(Me.lbNumdist)
        Me.NtsPanel1.Controls.Add(Me.edNumero)
        Me.NtsPanel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPanel1.Location = New System.Drawing.Point(2, 8)
        Me.NtsPanel1.Name = "NtsPanel1"
        Me.NtsPanel1.Size = New System.Drawing.Size(230, 159)
        Me.NtsPanel1.TabIndex = 9
        Me.NtsPanel1.Text = "NtsPanel1"
        '
        'edBanca
        '
        Me.edBanca.Cursor = System.Windows.Forms.Cursors.Default
        Me.edBanca.EditValue = "0"
        Me.edBanca.Location = New System.Drawing.Point(125, 131)
        Me.edBanca.Name = "edBanca"
        Me.edBanca.NTSDbField = ""
        Me.edBanca.NTSFormat = "0"
        Me.edBanca.NTSForzaVisZoom = False
        Me.edBanca.NTSOldValue = ""
        Me.edBanca.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edBanca.Properties.Appearance.Options.UseBackColor = True
        Me.edBanca.Properties.Appearance.Options.UseTextOptions = True
        Me.edBanca.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edBanca.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edBanca.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edBanca.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.edBanca.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 9
        Me.edBanca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edBanca.Size = New System.Drawing.Size(95, 20)
        Me.edBanca.TabIndex = 63
        '
        'edDatScadA
        '
        Me.edDatScadA.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatScadA.EditValue = "31/12/2099"
        Me.edDatScadA.Location = New System.Drawing.Point(100, 105)
        Me.edDatScadA.Name = "edDatScadA"
        Me.edDatScadA.NTSDbField = ""
        Me.edDatScadA.NTSForzaVisZoom = False
        Me.edDatScadA.NTSOldValue = "09/07/2006"
        Me.edDatScadA.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatScadA.Properties.Appearance.Options.UseBackColor = True
        Me.edDatScadA.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatScadA.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatScadA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.edDatScadA.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 65536
        Me.edDatScadA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatScadA.Size = New System.Drawing.Size(120, 20)
        Me.edDatScadA.TabIndex = 61
        '
        'ckBanca
        '
        Me.ckBanca.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBanca.Location = New System.Drawing.Point(3, 131)
        Me.ckBanca.Name = "ckBanca"
        Me.ckBanca.NTSCheckValue = "S"
        Me.ckBanca.NTSUnCheckValue = "N"
        Me.ckBanca.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckBanca.Properties.Appearance.Options.UseBackColor = True
        Me.ckBanca.Properties.Caption = "Banca (0 = tutte)"
        Me.ckBanca.Size = New System.Drawing.Size(116, 19)
        Me.ckBanca.TabIndex = 65
        '
        'edDatScadDa
        '
        Me.edDatScadDa.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatScadDa.EditValue = "01/01/1900"
        Me.edDatScadDa.Location = New System.Drawing.Point(100, 79)
        Me.edDatScadDa.Name = "edDatScadDa"
        Me.edDatScadDa.NTSDbField = ""
        Me.edDatScadDa.NTSForzaVisZoom = False
        Me.edDatScadDa.NTSOldValue = "09/07/2006"
        Me.edDatScadDa.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatScadDa.Properties.Appearance.Options.UseBackColor = True
        Me.edDatScadDa.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatScadDa.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatScadDa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.edDatScadDa.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 65536
        Me.edDatScadDa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatScadDa.Size = New System.Drawing.Size(120, 20)
        Me.edDatScadDa.TabIndex = 60
        '
        'lbDatScadA
        '
        Me.lbDatScadA.AutoSize = True
        Me.lbDatScadA.BackColor = System.Drawing.Color.Transparent
        Me.lbDatScadA.Location = New System.Drawing.Point(3, 108)
        Me.lbDatScadA.Name = "lbDatScadA"
        Me.lbDatScadA.NTSDbField = ""
        Me.lbDatScadA.Size = New System.Drawing.Size(87, 13)
        Me.lbDatScadA.TabIndex = 10
        Me.lbDatScadA.Text = "A data scadenza"
        Me.lbDatScadA.Tooltip = ""
        Me.lbDatScadA.UseMnemonic = False
        '
        'lbDatScadDa
        '
        Me.lbDatScadDa.AutoSize = True
        Me.lbDatScadDa.BackColor = System.Drawing.Color.Transparent
        Me.lbDatScadDa.Location = New System.Drawing.Point(3, 86)
        Me.lbDatScadDa.Name = "lbDatScadDa"
        Me.lbDatScadDa.NTSDbField = ""
        Me.lbDatScadDa.Size = New System.Drawing.Size(93, 13)
        Me.lbDatScadDa.TabIndex = 9
        Me.lbDatScadDa.Text = "Da data scadenza"
        Me.lbDatScadDa.Tooltip = ""
        Me.lbDatScadDa.UseMnemonic = False
        '
        'FRMCGSEDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(346, 166)
        Me.Controls.Add(Me.NtsPanel1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGSEDI"
        Me.Text = "SELEZIONA DISTINTA"
        CType(Me.edNumero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTipopag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsPanel1.ResumeLayout(False)
        Me.NtsPanel1.PerformLayout()
        CType(Me.edBanca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatScadA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckBanca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatScadDa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
