Imports SytaVan.CLN__STR
Imports System.Math
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "

    Private Sub InitializeComponentPart6()
        'Required for Windows Form Designer support
        '
        'cmdDich
        '
        Me.cmdDich.Location = New System.Drawing.Point(372, 22)
        Me.cmdDich.Name = "cmdDich"
        Me.cmdDich.NTSContextMenu = Nothing
        Me.cmdDich.Size = New System.Drawing.Size(61, 20)
        Me.cmdDich.TabIndex = 66
        Me.cmdDich.TabStop = False
        Me.cmdDich.Text = "&Dich. Int."
        '
        'edCambio
        '
        Me.edCambio.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCambio.EditValue = "0"
        Me.edCambio.Location = New System.Drawing.Point(650, 22)
        Me.edCambio.Name = "edCambio"
        Me.edCambio.NTSDbField = ""
        Me.edCambio.NTSFormat = "0"
        Me.edCambio.NTSForzaVisZoom = False
        Me.edCambio.NTSOldValue = ""
        Me.edCambio.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCambio.Properties.Appearance.Options.UseBackColor = True
        Me.edCambio.Properties.Appearance.Options.UseTextOptions = True
        Me.edCambio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCambio.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCambio.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCambio.Properties.AutoHeight = False
        Me.edCambio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCambio.Properties.MaxLength = 65536
        Me.edCambio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCambio.Size = New System.Drawing.Size(119, 20)
        Me.edCambio.TabIndex = 63
        '
        'lbValuta
        '
        Me.lbValuta.BackColor = System.Drawing.Color.Transparent
        Me.lbValuta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbValuta.Location = New System.Drawing.Point(532, 22)
        Me.lbValuta.Name = "lbValuta"
        Me.lbValuta.NTSDbField = ""
        Me.lbValuta.Size = New System.Drawing.Size(77, 20)
        Me.lbValuta.TabIndex = 65
        Me.lbValuta.Tooltip = ""
        Me.lbValuta.UseMnemonic = False
        '
        'lbCambio
        '
        Me.lbCambio.AutoSize = True
        Me.lbCambio.BackColor = System.Drawing.Color.Transparent
        Me.lbCambio.Location = New System.Drawing.Point(609, 25)
        Me.lbCambio.Name = "lbCambio"
        Me.lbCambio.NTSDbField = ""
        Me.lbCambio.Size = New System.Drawing.Size(42, 13)
        Me.lbCambio.TabIndex = 64
        Me.lbCambio.Text = "Cambio"
        Me.lbCambio.Tooltip = ""
        Me.lbCambio.UseMnemonic = False
        '
        'edValuta
        '
        Me.edValuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.edValuta.EditValue = "0"
        Me.edValuta.Location = New System.Drawing.Point(479, 22)
        Me.edValuta.Name = "edValuta"
        Me.edValuta.NTSDbField = ""
        Me.edValuta.NTSFormat = "0"
        Me.edValuta.NTSForzaVisZoom = False
        Me.edValuta.NTSOldValue = ""
        Me.edValuta.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edValuta.Properties.Appearance.Options.UseBackColor = True
        Me.edValuta.Properties.Appearance.Options.UseTextOptions = True
        Me.edValuta.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edValuta.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edValuta.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edValuta.Properties.AutoHeight = False
        Me.edValuta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edValuta.Properties.MaxLength = 65536
        Me.edValuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edValuta.Size = New System.Drawing.Size(45, 20)
        Me.edValuta.TabIndex = 62
        '
        'lbValutalabel
        '
        Me.lbValutalabel.AutoSize = True
        Me.lbValutalabel.BackColor = System.Drawing.Color.Transparent
        Me.lbValutalabel.Location = New System.Drawing.Point(436, 25)
        Me.lbValutalabel.Name = "lbValutalabel"
        Me.lbValutalabel.NTSDbField = ""
        Me.lbValutalabel.Size = New System.Drawing.Size(37, 13)
        Me.lbValutalabel.TabIndex = 61
        Me.lbValutalabel.Text = "Valuta"
        Me.lbValutalabel.Tooltip = ""
        Me.lbValutalabel.UseMnemonic = False
        '
        'lbDatdoc
        '
        Me.lbDatdoc.AutoSize = True
        Me.lbDatdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbDatdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDatdoc.Location = New System.Drawing.Point(626, 3)
        Me.lbDatdoc.Name = "lbDatdoc"
        Me.lbDatdoc.NTSDbField = ""
        Me.lbDatdoc.Size = New System.Drawing.Size(61, 13)
        Me.lbDatdoc.TabIndex = 60
        Me.lbDatdoc.Text = "Data Doc."
        Me.lbDatdoc.Tooltip = ""
        Me.lbDatdoc.UseMnemonic = False
        '
        'edDatdoc
        '
        Me.edDatdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatdoc.EditValue = "09/07/2006"
        Me.edDatdoc.Location = New System.Drawing.Point(689, 0)
        Me.edDatdoc.Name = "edDatdoc"
        Me.edDatdoc.NTSDbField = ""
        Me.edDatdoc.NTSForzaVisZoom = False
        Me.edDatdoc.NTSOldValue = "09/07/2006"
        Me.edDatdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edDatdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatdoc.Properties.AutoHeight = False
        Me.edDatdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDatdoc.Properties.MaxLength = 65536
        Me.edDatdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatdoc.Size = New System.Drawing.Size(80, 20)
        Me.edDatdoc.TabIndex = 59
        '
        'edNumdoc
        '
        Me.edNumdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumdoc.EditValue = "0"
        Me.edNumdoc.Location = New System.Drawing.Point(532, 0)
        Me.edNumdoc.Name = "edNumdoc"
        Me.edNumdoc.NTSDbField = ""
        Me.edNumdoc.NTSFormat = "0"
        Me.edNumdoc.NTSForzaVisZoom = False
        Me.edNumdoc.NTSOldValue = ""
        Me.edNumdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edNumdoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumdoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumdoc.Properties.AutoHeight = False
        Me.edNumdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edNumdoc.Properties.MaxLength = 65536
        Me.edNumdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumdoc.Size = New System.Drawing.Size(77, 20)
        Me.edNumdoc.TabIndex = 58
        '
        'edAlfdoc
        '
        Me.edAlfdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfdoc.EditValue = ""
        Me.edAlfdoc.Location = New System.Drawing.Point(479, 0)
        Me.edAlfdoc.Name = "edAlfdoc"
        Me.edAlfdoc.NTSDbField = ""
        Me.edAlfdoc.NTSForzaVisZoom = False
        Me.edAlfdoc.NTSOldValue = ""
        Me.edAlfdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAlfdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edAlfdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAlfdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAlfdoc.Properties.AutoHeight = False
        Me.edAlfdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAlfdoc.Properties.MaxLength = 65536
        Me.edAlfdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAlfdoc.Size = New System.Drawing.Size(45, 20)
        Me.edAlfdoc.TabIndex = 57
        '
        'lbNumdoc
        '
        Me.lbNumdoc.AutoSize = True
        Me.lbNumdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbNumdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumdoc.Location = New System.Drawing.Point(376, 3)
        Me.lbNumdoc.Name = "lbNumdoc"
        Me.lbNumdoc.NTSDbField = ""
        Me.lbNumdoc.Size = New System.Drawing.Size(97, 13)
        Me.lbNumdoc.TabIndex = 56
        Me.lbNumdoc.Text = "Serie/num. Doc."
        Me.lbNumdoc.Tooltip = ""
        Me.lbNumdoc.UseMnemonic = False
        '
        'cmdDescr
        '
        Me.cmdDescr.ImagePath = ""
        Me.cmdDescr.ImageText = ""
        Me.cmdDescr.Location = New System.Drawing.Point(317, 22)
        Me.cmdDescr.Name = "cmdDescr"
        Me.cmdDescr.NTSContextMenu = Nothing
        Me.cmdDescr.Size = New System.Drawing.Size(52, 20)
        Me.cmdDescr.TabIndex = 55
        Me.cmdDescr.TabStop = False
        Me.cmdDescr.Text = "&Ult. D."
        '
        'edDescr
        '
        Me.edDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr.EditValue = ""
        Me.edDescr.Location = New System.Drawing.Point(52, 21)
        Me.edDescr.Name = "edDescr"
        Me.edDescr.NTSDbField = ""
        Me.edDescr.NTSForzaVisZoom = False
        Me.edDescr.NTSOldValue = ""
        Me.edDescr.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescr.Properties.Appearance.Options.UseBackColor = True
        Me.edDescr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr.Properties.AutoHeight = False
        Me.edDescr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDescr.Properties.MaxLength = 65536
        Me.edDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr.Size = New System.Drawing.Size(259, 20)
        Me.edDescr.TabIndex = 54
        '
        'lbDescrlabel
        '
        Me.lbDescrlabel.AutoSize = True
        Me.lbDescrlabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDescrlabel.Location = New System.Drawing.Point(3, 24)
        Me.lbDescrlabel.Name = "lbDescrlabel"
        Me.lbDescrlabel.NTSDbField = ""
        Me.lbDescrlabel.Size = New System.Drawing.Size(54, 13)
        Me.lbDescrlabel.TabIndex = 53
        Me.lbDescrlabel.Text = "Des. agg."
        Me.lbDescrlabel.Tooltip = ""
        Me.lbDescrlabel.UseMnemonic = False
        '
        'lbCausale
        '
        Me.lbCausale.BackColor = System.Drawing.Color.Transparent
        Me.lbCausale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCausale.Location = New System.Drawing.Point(135, 0)
        Me.lbCausale.Name = "lbCausale"
        Me.lbCausale.NTSDbField = ""
        Me.lbCausale.Size = New System.Drawing.Size(234, 20)
        Me.lbCausale.TabIndex = 50
        Me.lbCausale.Text = "lbCausale"
        Me.lbCausale.Tooltip = ""
        Me.lbCausale.UseMnemonic = False
        '
        'edCausale
        '
        Me.edCausale.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCausale.EditValue = "0"
        Me.edCausale.Location = New System.Drawing.Point(52, 0)
        Me.edCausale.Name = "edCausale"
        Me.edCausale.NTSDbField = ""
        Me.edCausale.NTSFormat = "0"
        Me.edCausale.NTSForzaVisZoom = False
        Me.edCausale.NTSOldValue = ""
        Me.edCausale.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCausale.Properties.Appearance.Options.UseBackColor = True
        Me.edCausale.Properties.Appearance.Options.UseTextOptions = True
        Me.edCausale.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCausale.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCausale.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCausale.Properties.AutoHeight = False
        Me.edCausale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCausale.Properties.MaxLength = 65536
        Me.edCausale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCausale.Size = New System.Drawing.Size(77, 20)
        Me.edCausale.TabIndex = 7
        '
        'lbCausalelabel
        '
        Me.lbCausalelabel.AutoSize = True
        Me.lbCausalelabel.BackColor = System.Drawing.Color.Transparent
        Me.lbCausalelabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCausalelabel.Location = New System.Drawing.Point(3, 3)
        Me.lbCausalelabel.Name = "lbCausalelabel"
        Me.lbCausalelabel.NTSDbField = ""
        Me.lbCausalelabel.Size = New System.Drawing.Size(51, 13)
        Me.lbCausalelabel.TabIndex = 6
        Me.lbCausalelabel.Text = "Causale"
        Me.lbCausalelabel.Tooltip = ""
        Me.lbCausalelabel.UseMnemonic = False
        '
        'cbEscomp
        '
        Me.cbEscomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEscomp.DataSource = Nothing
        Me.cbEscomp.DisplayMember = ""
        Me.cbEscomp.Location = New System.Drawing.Point(52, 6)
        Me.cbEscomp.Name = "cbEscomp"
        Me.cbEscomp.NTSDbField = ""
        Me.cbEscomp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbEscomp.Properties.Appearance.Options.UseBackColor = True
        Me.cbEscomp.Properties.AutoHeight = False
        Me.cbEscomp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEscomp.Properties.DropDownRows = 30
        Me.cbEscomp.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbEscomp.SelectedValue = ""
        Me.cbEscomp.Size = New System.Drawing.Size(77, 20)
        Me.cbEscomp.TabIndex = 0
        Me.cbEscomp.ValueMember = ""
        '
        'lbEscomplabel
        '
        Me.lbEscomplabel.AutoSize = True
        Me.lbEscomplabel.BackColor = System.Drawing.Color.Transparent
        Me.lbEscomplabel.Location = New System.Drawing.Point(3, 9)
        Me.lbEscomplabel.Name = "lbEscomplabel"
        Me.lbEscomplabel.NTSDbField = ""
        Me.lbEscomplabel.Size = New System.Drawing.Size(48, 13)
        Me.lbEscomplabel.TabIndex = 1
        Me.lbEscomplabel.Text = "Esercizio"
        Me.lbEscomplabel.Tooltip = ""
        Me.lbEscomplabel.UseMnemonic = False
        '
        'edEsaltro
        '
        Me.edEsaltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEsaltro.EditValue = "0"
        Me.edEsaltro.Location = New System.Drawing.Point(134, 6)
        Me.edEsaltro.Name = "edEsaltro"
        Me.edEsaltro.NTSDbField = ""
        Me.edEsaltro.NTSFormat = "0"
        Me.edEsaltro.NTSForzaVisZoom = False
        Me.edEsaltro.NTSOldValue = ""
        Me.edEsaltro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEsaltro.Properties.Appearance.Options.UseBackColor = True
        Me.edEsaltro.Properties.Appearance.Options.UseTextOptions = True
        Me.edEsaltro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEsaltro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEsaltro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEsaltro.Properties.AutoHeight = False
        Me.edEsaltro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEsaltro.Properties.MaxLength = 65536
        Me.edEsaltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEsaltro.Size = New System.Drawing.Size(49, 20)
        Me.edEsaltro.TabIndex = 2
        '
        'lbDatreg
        '
        Me.lbDatreg.AutoSize = True
        Me.lbDatreg.BackColor = System.Drawing.Color.Transparent
        Me.lbDatreg.Location = New System.Drawing.Point(369, 9)
        Me.lbDatreg.Name = "lbDatreg"
        Me.lbDatreg.NTSDbField = ""
        Me.lbDatreg.Size = New System.Drawing.Size(77, 13)
        Me.lbDatreg.TabIndex = 3
        Me.lbDatreg.Text = "Data/num reg."
        Me.lbDatreg.Tooltip = ""
        Me.lbDatreg.UseMnemonic = False
        '
        'edDatreg
        '
        Me.edDatreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatreg.EditValue = "09/07/2006"
        Me.edDatreg.Location = New System.Drawing.Point(443, 6)
        Me.edDatreg.Name = "edDatreg"
        Me.edDatreg.NTSDbField = ""
        Me.edDatreg.NTSForzaVisZoom = False
        Me.edDatreg.NTSOldValue = "09/07/2006"
        Me.edDatreg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatreg.Properties.Appearance.Options.UseBackColor = True
        Me.edDatreg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatreg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatreg.Properties.AutoHeight = False
        Me.edDatreg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDatreg.Properties.MaxLength = 65536
        Me.edDatreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatreg.Size = New System.Drawing.Size(83, 20)
        Me.edDatreg.TabIndex = 4
        '
        'edNumreg
        '
        Me.edNumreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumreg.EditValue = "0"
        Me.edNumreg.Location = New System.Drawing.Point(532, 6)
        Me.edNumreg.Name = "edNumreg"
        Me.edNumreg.NTSDbField = ""
        Me.edNumreg.NTSFormat = "0"
        Me.edNumreg.NTSForzaVisZoom = False
        Me.edNumreg.NTSOldValue = ""
        Me.edNumreg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumreg.Properties.Appearance.Options.UseBackColor = True
        Me.edNumreg.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumreg.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumreg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumreg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumreg.Properties.AutoHeight = False
        Me.edNumreg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edNumreg.Properties.MaxLength = 65536
        Me.edNumreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumreg.Size = New System.Drawing.Size(54, 20)
        Me.edNumreg.TabIndex = 5
        Me.edNumreg.ToolTip = "0 + invio = nuova registrazione; numero + invio apre registrazione"
        Me.edNumreg.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'lbEscomp
        '
        Me.lbEscomp.BackColor = System.Drawing.Color.Transparent
        Me.lbEscomp.Location = New System.Drawing.Point(190, 9)
        Me.lbEscomp.Name = "lbEscomp"
        Me.lbEscomp.NTSDbField = ""
        Me.lbEscomp.Size = New System.Drawing.Size(179, 20)
        Me.lbEscomp.TabIndex = 51
        Me.lbEscomp.Text = "Es. da 01/01/06 al 31/12/06"
        Me.lbEscomp.Tooltip = ""
        Me.lbEscomp.UseMnemonic = False
        '
        'lbDitta
        '
        Me.lbDitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDitta.BackColor = System.Drawing.Color.Transparent
        Me.lbDitta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDitta.ForeColor = System.Drawing.Color.Blue
        Me.lbDitta.Location = New System.Drawing.Point(586, 7)
        Me.lbDitta.Name = "lbDitta"
        Me.lbDitta.NTSDbField = ""
        Me.lbDitta.Size = New System.Drawing.Size(179, 20)
        Me.lbDitta.TabIndex = 52
        Me.lbDitta.Text = "PROVA - AZIENDA DI PROVA"
        Me.lbDitta.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbDitta.Tooltip = ""
        Me.lbDitta.UseMnemonic = False
        '
        'pnFisso
        '
        Me.pnFisso.AllowDrop = True
        Me.pnFisso.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFisso.Appearance.Options.UseBackColor = True
        Me.pnFisso.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFisso.Controls.Add(Me.lbDitta)
        Me.pnFisso.Controls.Add(Me.edDatreg)
        Me.pnFisso.Controls.Add(Me.edNumreg)
        Me.pnFisso.Controls.Add(Me.lbDatreg)
        Me.pnFisso.Controls.Add(Me.edEsaltro)
        Me.pnFisso.Controls.Add(Me.lbEscomp)
        Me.pnFisso.Controls.Add(Me.lbEscomplabel)
        Me.pnFisso.Controls.Add(Me.cbEscomp)
        Me.pnFisso.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFisso.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnFisso.Location = New System.Drawing.Point(0, 0)
        Me.pnFisso.Name = "pnFisso"
        Me.pnFisso.NTSActiveTrasparency = True
        Me.pnFisso.Size = New System.Drawing.Size(772, 30)
        Me.pnFisso.TabIndex = 53
        '
        'pnTestata
        '
        Me.pnTestata.AllowDrop = True
        Me.pnTestata.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestata.Appearance.Options.UseBackColor = True
        Me.pnTestata.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestata.Controls.Add(Me.pnDocumento)
        Me.pnTestata.Controls.Add(Me.pnFisso)
        Me.pnTestata.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestata.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTestata.Location = New System.Drawing.Point(0, 30)
        Me.pnTestata.Name = "pnTestata"
        Me.pnTestata.NTSActiveTrasparency = True
        Me.pnTestata.Size = New System.Drawing.Size(772, 81)
        Me.pnTestata.TabIndex = 54
        Me.pnTestata.Text = "NtsPanel1"
        '
        'pnPiede
        '
        Me.pnPiede.AllowDrop = True
        Me.pnPiede.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPiede.Appearance.Options.UseBackColor = True
        Me.pnPiede.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPiede.Controls.Add(Me.cmdScorporo)
        Me.pnPiede.Controls.Add(Me.NtsLabel1)
        Me.pnPiede.Controls.Add(Me.edDiff)
        Me.pnPiede.Controls.Add(Me.edTotAvere)
        Me.pnPiede.Controls.Add(Me.lbSaldolabel)
        Me.pnPiede.Controls.Add(Me.edSaldo)
        Me.pnPiede.Controls.Add(Me.cmdProfRitCesp)
        Me.pnPiede.Controls.Add(Me.cmdPartitario)
        Me.pnPiede.Controls.Add(Me.cmdCa)
        Me.pnPiede.Controls.Add(Me.cmdScadenze)
        Me.pnPiede.Controls.Add(Me.edTotDare)
        Me.pnPiede.Controls.Add(Me.lbHelp)
        Me.pnPiede.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPiede.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnPiede.Location = New System.Drawing.Point(0, 456)
        Me.pnPiede.Name = "pnPiede"
        Me.pnPiede.NTSActiveTrasparency = True
        Me.pnPiede.Size = New System.Drawing.Size(772, 49)
        Me.pnPiede.TabIndex = 55
        Me.pnPiede.Text = "NtsPanel1"
        '
        'cmdScorporo
        '
        Me.cmdScorporo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdScorporo.ImagePath = ""
        Me.cmdScorporo.ImageText = ""
        Me.cmdScorporo.Location = New System.Drawing.Point(353, 26)
        Me.cmdScorporo.Name = "cmdScorporo"
        Me.cmdScorporo.NTSContextMenu = Nothing
        Me.cmdScorporo.Size = New System.Drawing.Size(80, 20)
        Me.cmdScorporo.TabIndex = 78
        Me.cmdScorporo.Text = "Scorp. IVA"
        '
        'NtsLabel1
        '
        Me.NtsLabel1.AutoSize = True
        Me.NtsLabel1.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel1.Location = New System.Drawing.Point(3, 28)
        Me.NtsLabel1.Name = "NtsLabel1"
        Me.NtsLabel1.NTSDbField = ""
        Me.NtsLabel1.Size = New System.Drawing.Size(73, 13)
        Me.NtsLabel1.TabIndex = 77
        Me.NtsLabel1.Text = "Tot. D/A/Diff."
        Me.NtsLabel1.Tooltip = ""
        Me.NtsLabel1.UseMnemonic = False
        '
        'edDiff
        '
        Me.edDiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDiff.EditValue = "0"
        Me.edDiff.Enabled = False
        Me.edDiff.Location = New System.Drawing.Point(263, 26)
        Me.edDiff.Name = "edDiff"
        Me.edDiff.NTSDbField = ""
        Me.edDiff.NTSFormat = "0"
        Me.edDiff.NTSForzaVisZoom = False
        Me.edDiff.NTSOldValue = ""
        Me.edDiff.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.edDiff.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.edDiff.Properties.Appearance.Options.UseBackColor = True
        Me.edDiff.Properties.Appearance.Options.UseForeColor = True
        Me.edDiff.Properties.Appearance.Options.UseTextOptions = True
        Me.edDiff.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edDiff.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDiff.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDiff.Properties.AutoHeight = False
        Me.edDiff.Properties.MaxLength = 65536
        Me.edDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDiff.Size = New System.Drawing.Size(87, 20)
        Me.edDiff.TabIndex = 76
        Me.edDiff.TabStop = False
        '
        'edTotAvere
        '
        Me.edTotAvere.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotAvere.EditValue = "0"
        Me.edTotAvere.Enabled = False
        Me.edTotAvere.Location = New System.Drawing.Point(170, 26)
        Me.edTotAvere.Name = "edTotAvere"
        Me.edTotAvere.NTSDbField = ""
        Me.edTotAvere.NTSFormat = "0"
        Me.edTotAvere.NTSForzaVisZoom = False
        Me.edTotAvere.NTSOldValue = ""
        Me.edTotAvere.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.edTotAvere.Properties.Appearance.Options.UseBackColor = True
        Me.edTotAvere.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotAvere.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotAvere.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTotAvere.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTotAvere.Properties.AutoHeight = False
        Me.edTotAvere.Properties.MaxLength = 65536
        Me.edTotAvere.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotAvere.Size = New System.Drawing.Size(87, 20)
        Me.edTotAvere.TabIndex = 75
        Me.edTotAvere.TabStop = False
        '
        'lbSaldolabel
        '
        Me.lbSaldolabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbSaldolabel.AutoSize = True
        Me.lbSaldolabel.BackColor = System.Drawing.Color.Transparent
        Me.lbSaldolabel.Location = New System.Drawing.Point(604, 3)
        Me.lbSaldolabel.Name = "lbSaldolabel"
        Me.lbSaldolabel.NTSDbField = ""
        Me.lbSaldolabel.Size = New System.Drawing.Size(70, 13)
        Me.lbSaldolabel.TabIndex = 74
        Me.lbSaldolabel.Text = "Saldo attuale"
        Me.lbSaldolabel.Tooltip = ""
        Me.lbSaldolabel.UseMnemonic = False
        '
        'edSaldo
        '
        Me.edSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edSaldo.Cursor = System.Windows.Forms.Cursors.Default
        Me.edSaldo.EditValue = "0"
        Me.edSaldo.Enabled = False
        Me.edSaldo.Location = New System.Drawing.Point(686, 3)
        Me.edSaldo.Name = "edSaldo"
        Me.edSaldo.NTSDbField = ""
        Me.edSaldo.NTSFormat = "0"
        Me.edSaldo.NTSForzaVisZoom = False
        Me.edSaldo.NTSOldValue = ""
        Me.edSaldo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.edSaldo.Properties.Appearance.Options.UseBackColor = True
        Me.edSaldo.Properties.Appearance.Options.UseTextOptions = True
        Me.edSaldo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edSaldo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edSaldo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edSaldo.Properties.AutoHeight = False
        Me.edSaldo.Properties.MaxLength = 65536
        Me.edSaldo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edSaldo.Size = New System.Drawing.Size(80, 20)
        Me.edSaldo.TabIndex = 73
        Me.edSaldo.TabStop = False
        '
        'cmdProfRitCesp
        '
        Me.cmdProfRitCesp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProfRitCesp.ImagePath = ""
        Me.cmdProfRitCesp.ImageText = ""
        Me.cmdProfRitCesp.Location = New System.Drawing.Point(436, 26)
        Me.cmdProfRitCesp.Name = "cmdProfRitCesp"
        Me.cmdProfRitCesp.NTSContextMenu = Nothing
        Me.cmdProfRitCesp.Size = New System.Drawing.Size(80, 20)
        Me.cmdProfRitCesp.TabIndex = 72
        Me.cmdProfRitCesp.Text = "Prof/&Rit/Cesp"
        '
        'cmdPartitario
        '
        Me.cmdPartitario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPartitario.ImagePath = ""
        Me.cmdPartitario.ImageText = ""
    End Sub

#End Region

End Class
