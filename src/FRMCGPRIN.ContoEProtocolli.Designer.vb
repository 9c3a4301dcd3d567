Partial Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

    Private Sub InitializeComponentPart4()

        '
        'lbConto
        '
        Me.lbConto.Location = New System.Drawing.Point(224, 25)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.Size = New System.Drawing.Size(221, 41)
        Me.lbConto.TabIndex = 79
        Me.lbConto.Tooltip = ""
        Me.lbConto.UseMnemonic = False
        '
        'lbCondBanc
        '
        Me.lbCondBanc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCondBanc.AutoSize = True
        Me.lbCondBanc.BackColor = System.Drawing.Color.Transparent
        Me.lbCondBanc.Location = New System.Drawing.Point(456, 49)
        Me.lbCondBanc.Name = "lbCondBanc"
        Me.lbCondBanc.NTSDbField = ""
        Me.lbCondBanc.Size = New System.Drawing.Size(55, 13)
        Me.lbCondBanc.TabIndex = 94
        Me.lbCondBanc.Text = "Ns. Banca"
        Me.lbCondBanc.Tooltip = ""
        Me.lbCondBanc.UseMnemonic = False
        '
        'lbCodbanc
        '
        Me.lbCodbanc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCodbanc.BackColor = System.Drawing.Color.Transparent
        Me.lbCodbanc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCodbanc.Location = New System.Drawing.Point(597, 46)
        Me.lbCodbanc.Name = "lbCodbanc"
        Me.lbCodbanc.NTSDbField = ""
        Me.lbCodbanc.Size = New System.Drawing.Size(169, 21)
        Me.lbCodbanc.TabIndex = 93
        Me.lbCodbanc.Tooltip = ""
        Me.lbCodbanc.UseMnemonic = False
        '
        'lbCodpaga
        '
        Me.lbCodpaga.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCodpaga.BackColor = System.Drawing.Color.Transparent
        Me.lbCodpaga.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCodpaga.Location = New System.Drawing.Point(597, 26)
        Me.lbCodpaga.Name = "lbCodpaga"
        Me.lbCodpaga.NTSDbField = ""
        Me.lbCodpaga.Size = New System.Drawing.Size(169, 21)
        Me.lbCodpaga.TabIndex = 92
        Me.lbCodpaga.Tooltip = ""
        Me.lbCodpaga.UseMnemonic = False
        '
        'edCodbanc
        '
        Me.edCodbanc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCodbanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCodbanc.EditValue = "0"
        Me.edCodbanc.Location = New System.Drawing.Point(539, 47)
        Me.edCodbanc.Name = "edCodbanc"
        Me.edCodbanc.NTSDbField = ""
        Me.edCodbanc.NTSFormat = "0"
        Me.edCodbanc.NTSForzaVisZoom = False
        Me.edCodbanc.NTSOldValue = ""
        Me.edCodbanc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCodbanc.Properties.Appearance.Options.UseBackColor = True
        Me.edCodbanc.Properties.Appearance.Options.UseTextOptions = True
        Me.edCodbanc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCodbanc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCodbanc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCodbanc.Properties.AutoHeight = False
        Me.edCodbanc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edCodbanc.Properties.MaxLength = 65536
        Me.edCodbanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCodbanc.Size = New System.Drawing.Size(50, 20)
        Me.edCodbanc.TabIndex = 91
        Me.edCodbanc.TabStop = False
        '
        'edCodpaga
        '
        Me.edCodpaga.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCodpaga.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCodpaga.EditValue = "0"
        Me.edCodpaga.Location = New System.Drawing.Point(539, 26)
        Me.edCodpaga.Name = "edCodpaga"
        Me.edCodpaga.NTSDbField = ""
        Me.edCodpaga.NTSFormat = "0"
        Me.edCodpaga.NTSForzaVisZoom = False
        Me.edCodpaga.NTSOldValue = ""
        Me.edCodpaga.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCodpaga.Properties.Appearance.Options.UseBackColor = True
        Me.edCodpaga.Properties.Appearance.Options.UseTextOptions = True
        Me.edCodpaga.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCodpaga.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCodpaga.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCodpaga.Properties.AutoHeight = False
        Me.edCodpaga.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edCodpaga.Properties.MaxLength = 65536
        Me.edCodpaga.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCodpaga.Size = New System.Drawing.Size(50, 20)
        Me.edCodpaga.TabIndex = 90
        Me.edCodpaga.TabStop = False
        '
        'lbCondPaga
        '
        Me.lbCondPaga.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCondPaga.AutoSize = True
        Me.lbCondPaga.BackColor = System.Drawing.Color.Transparent
        Me.lbCondPaga.Location = New System.Drawing.Point(456, 30)
        Me.lbCondPaga.Name = "lbCondPaga"
        Me.lbCondPaga.NTSDbField = ""
        Me.lbCondPaga.Size = New System.Drawing.Size(55, 13)
        Me.lbCondPaga.TabIndex = 89
        Me.lbCondPaga.Text = "Cod. pag."
        Me.lbCondPaga.Tooltip = ""
        Me.lbCondPaga.UseMnemonic = False
        '
        'lbCodCcos
        '
        Me.lbCodCcos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCodCcos.AutoSize = True
        Me.lbCodCcos.BackColor = System.Drawing.Color.Transparent
        Me.lbCodCcos.Location = New System.Drawing.Point(329, 72)
        Me.lbCodCcos.Name = "lbCodCcos"
        Me.lbCodCcos.NTSDbField = ""
        Me.lbCodCcos.Size = New System.Drawing.Size(82, 13)
        Me.lbCodCcos.TabIndex = 88
        Me.lbCodCcos.Text = "Anno elenco CF"
        Me.lbCodCcos.Tooltip = ""
        Me.lbCodCcos.UseMnemonic = False
        Me.lbCodCcos.Visible = False
        '
        'lbDesatti
        '
        Me.lbDesatti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDesatti.BackColor = System.Drawing.Color.Transparent
        Me.lbDesatti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesatti.ForeColor = System.Drawing.Color.Blue
        Me.lbDesatti.Location = New System.Drawing.Point(316, 6)
        Me.lbDesatti.Name = "lbDesatti"
        Me.lbDesatti.NTSDbField = ""
        Me.lbDesatti.Size = New System.Drawing.Size(134, 17)
        Me.lbDesatti.TabIndex = 86
        Me.lbDesatti.Tooltip = ""
        Me.lbDesatti.UseMnemonic = False
        '
        'edAnnpar
        '
        Me.edAnnpar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edAnnpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnnpar.EditValue = "0"
        Me.edAnnpar.Location = New System.Drawing.Point(694, 69)
        Me.edAnnpar.Name = "edAnnpar"
        Me.edAnnpar.NTSDbField = ""
        Me.edAnnpar.NTSFormat = "0"
        Me.edAnnpar.NTSForzaVisZoom = False
        Me.edAnnpar.NTSOldValue = ""
        Me.edAnnpar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnnpar.Properties.Appearance.Options.UseBackColor = True
        Me.edAnnpar.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnnpar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnnpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnnpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnnpar.Properties.AutoHeight = False
        Me.edAnnpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAnnpar.Properties.MaxLength = 65536
        Me.edAnnpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnnpar.Size = New System.Drawing.Size(74, 20)
        Me.edAnnpar.TabIndex = 85
        Me.edAnnpar.TabStop = False
        '
        'edTotdocv
        '
        Me.edTotdocv.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotdocv.EditValue = "0"
        Me.edTotdocv.Location = New System.Drawing.Point(224, 70)
        Me.edTotdocv.Name = "edTotdocv"
        Me.edTotdocv.NTSDbField = ""
        Me.edTotdocv.NTSFormat = "0"
        Me.edTotdocv.NTSForzaVisZoom = False
        Me.edTotdocv.NTSOldValue = ""
        Me.edTotdocv.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTotdocv.Properties.Appearance.Options.UseBackColor = True
        Me.edTotdocv.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotdocv.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotdocv.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTotdocv.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTotdocv.Properties.AutoHeight = False
        Me.edTotdocv.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edTotdocv.Properties.MaxLength = 65536
        Me.edTotdocv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotdocv.Size = New System.Drawing.Size(104, 20)
        Me.edTotdocv.TabIndex = 82
        '
        'edNumpar
        '
        Me.edNumpar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNumpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumpar.EditValue = "0"
        Me.edNumpar.Location = New System.Drawing.Point(627, 69)
        Me.edNumpar.Name = "edNumpar"
        Me.edNumpar.NTSDbField = ""
        Me.edNumpar.NTSFormat = "0"
        Me.edNumpar.NTSForzaVisZoom = False
        Me.edNumpar.NTSOldValue = ""
        Me.edNumpar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumpar.Properties.Appearance.Options.UseBackColor = True
        Me.edNumpar.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumpar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumpar.Properties.AutoHeight = False
        Me.edNumpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumpar.Properties.MaxLength = 65536
        Me.edNumpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumpar.Size = New System.Drawing.Size(67, 20)
        Me.edNumpar.TabIndex = 82
        Me.edNumpar.TabStop = False
        '
        'lbTotdoc
        '
        Me.lbTotdoc.AutoSize = True
        Me.lbTotdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbTotdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotdoc.Location = New System.Drawing.Point(3, 73)
        Me.lbTotdoc.Name = "lbTotdoc"
        Me.lbTotdoc.NTSDbField = ""
        Me.lbTotdoc.Size = New System.Drawing.Size(110, 13)
        Me.lbTotdoc.TabIndex = 81
        Me.lbTotdoc.Text = "Totale documento"
        Me.lbTotdoc.Tooltip = ""
        Me.lbTotdoc.UseMnemonic = False
        '
        'edAlfpar
        '
        Me.edAlfpar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edAlfpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfpar.EditValue = ""
        Me.edAlfpar.Location = New System.Drawing.Point(582, 69)
        Me.edAlfpar.Name = "edAlfpar"
        Me.edAlfpar.NTSDbField = ""
        Me.edAlfpar.NTSForzaVisZoom = False
        Me.edAlfpar.NTSOldValue = ""
        Me.edAlfpar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAlfpar.Properties.Appearance.Options.UseBackColor = True
        Me.edAlfpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAlfpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAlfpar.Properties.AutoHeight = False
        Me.edAlfpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAlfpar.Properties.MaxLength = 65536
        Me.edAlfpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAlfpar.Size = New System.Drawing.Size(45, 20)
        Me.edAlfpar.TabIndex = 81
        Me.edAlfpar.TabStop = False
        '
        'lbRegiva1label
        '
        Me.lbRegiva1label.AutoSize = True
        Me.lbRegiva1label.BackColor = System.Drawing.Color.Transparent
        Me.lbRegiva1label.Location = New System.Drawing.Point(2, 7)
        Me.lbRegiva1label.Name = "lbRegiva1label"
        Me.lbRegiva1label.NTSDbField = ""
        Me.lbRegiva1label.Size = New System.Drawing.Size(42, 13)
        Me.lbRegiva1label.TabIndex = 62
        Me.lbRegiva1label.Text = "N° reg."
        Me.lbRegiva1label.Tooltip = ""
        Me.lbRegiva1label.UseMnemonic = False
        '
        'edTotdoc
        '
        Me.edTotdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotdoc.EditValue = "0"
        Me.edTotdoc.Location = New System.Drawing.Point(118, 70)
        Me.edTotdoc.Name = "edTotdoc"
        Me.edTotdoc.NTSDbField = ""
        Me.edTotdoc.NTSFormat = "0"
        Me.edTotdoc.NTSForzaVisZoom = False
        Me.edTotdoc.NTSOldValue = "0"
        Me.edTotdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTotdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edTotdoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotdoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTotdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTotdoc.Properties.AutoHeight = False
        Me.edTotdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edTotdoc.Properties.MaxLength = 65536
        Me.edTotdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotdoc.Size = New System.Drawing.Size(104, 20)
        Me.edTotdoc.TabIndex = 80
        '
        'edNumpro2
        '
        Me.edNumpro2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNumpro2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumpro2.EditValue = "0"
        Me.edNumpro2.Location = New System.Drawing.Point(694, 3)
        Me.edNumpro2.Name = "edNumpro2"
        Me.edNumpro2.NTSDbField = ""
        Me.edNumpro2.NTSFormat = "0"
        Me.edNumpro2.NTSForzaVisZoom = False
        Me.edNumpro2.NTSOldValue = ""
        Me.edNumpro2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumpro2.Properties.Appearance.Options.UseBackColor = True
        Me.edNumpro2.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumpro2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumpro2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumpro2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumpro2.Properties.AutoHeight = False
        Me.edNumpro2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumpro2.Properties.MaxLength = 65536
        Me.edNumpro2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumpro2.Size = New System.Drawing.Size(72, 20)
        Me.edNumpro2.TabIndex = 76
        '
        'lbProt2
        '
        Me.lbProt2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProt2.AutoSize = True
        Me.lbProt2.BackColor = System.Drawing.Color.Transparent
        Me.lbProt2.Location = New System.Drawing.Point(618, 6)
        Me.lbProt2.Name = "lbProt2"
        Me.lbProt2.NTSDbField = ""
        Me.lbProt2.Size = New System.Drawing.Size(31, 13)
        Me.lbProt2.TabIndex = 74
        Me.lbProt2.Text = "Prot."
        Me.lbProt2.Tooltip = ""
        Me.lbProt2.UseMnemonic = False
        '
        'lbRegiva1
        '
        Me.lbRegiva1.BackColor = System.Drawing.Color.Transparent
        Me.lbRegiva1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbRegiva1.Location = New System.Drawing.Point(51, 3)
        Me.lbRegiva1.Name = "lbRegiva1"
        Me.lbRegiva1.NTSDbField = ""
        Me.lbRegiva1.Size = New System.Drawing.Size(77, 20)
        Me.lbRegiva1.TabIndex = 66
        Me.lbRegiva1.Tooltip = ""
        Me.lbRegiva1.UseMnemonic = False
        '
        'lbRegiva2label
        '
        Me.lbRegiva2label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRegiva2label.AutoSize = True
        Me.lbRegiva2label.BackColor = System.Drawing.Color.Transparent
        Me.lbRegiva2label.Location = New System.Drawing.Point(456, 6)
        Me.lbRegiva2label.Name = "lbRegiva2label"
        Me.lbRegiva2label.NTSDbField = ""
        Me.lbRegiva2label.Size = New System.Drawing.Size(42, 13)
        Me.lbRegiva2label.TabIndex = 71
        Me.lbRegiva2label.Text = "N° reg."
        Me.lbRegiva2label.Tooltip = ""
        Me.lbRegiva2label.UseMnemonic = False
        '
        'edRegiva2
        '
        Me.edRegiva2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRegiva2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRegiva2.EditValue = "1"
        Me.edRegiva2.Location = New System.Drawing.Point(589, 3)
        Me.edRegiva2.Name = "edRegiva2"
        Me.edRegiva2.NTSDbField = ""
        Me.edRegiva2.NTSFormat = "0"
        Me.edRegiva2.NTSForzaVisZoom = False
        Me.edRegiva2.NTSOldValue = "1"
        Me.edRegiva2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRegiva2.Properties.Appearance.Options.UseBackColor = True
        Me.edRegiva2.Properties.Appearance.Options.UseTextOptions = True
        Me.edRegiva2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRegiva2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRegiva2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRegiva2.Properties.AutoHeight = False
        Me.edRegiva2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRegiva2.Properties.MaxLength = 65536
        Me.edRegiva2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRegiva2.Size = New System.Drawing.Size(29, 20)
        Me.edRegiva2.TabIndex = 73
        '
        'edRegiva1
        '
        Me.edRegiva1.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRegiva1.EditValue = "1"
        Me.edRegiva1.Location = New System.Drawing.Point(134, 3)
        Me.edRegiva1.Name = "edRegiva1"
        Me.edRegiva1.NTSDbField = ""
        Me.edRegiva1.NTSFormat = "0"
        Me.edRegiva1.NTSForzaVisZoom = False
        Me.edRegiva1.NTSOldValue = "1"
        Me.edRegiva1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRegiva1.Properties.Appearance.Options.UseBackColor = True
        Me.edRegiva1.Properties.Appearance.Options.UseTextOptions = True
        Me.edRegiva1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRegiva1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRegiva1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRegiva1.Properties.AutoHeight = False
        Me.edRegiva1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRegiva1.Properties.MaxLength = 65536
        Me.edRegiva1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRegiva1.Size = New System.Drawing.Size(29, 20)
        Me.edRegiva1.TabIndex = 67
        '
        'lbRegiva2
        '
        Me.lbRegiva2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRegiva2.BackColor = System.Drawing.Color.Transparent
        Me.lbRegiva2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbRegiva2.Location = New System.Drawing.Point(509, 3)
        Me.lbRegiva2.Name = "lbRegiva2"
        Me.lbRegiva2.NTSDbField = ""
        Me.lbRegiva2.Size = New System.Drawing.Size(80, 20)
        Me.lbRegiva2.TabIndex = 72
        Me.lbRegiva2.Tooltip = ""
        Me.lbRegiva2.UseMnemonic = False
        '
        'edConto
        '
        Me.edConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConto.EditValue = "0"
        Me.edConto.Location = New System.Drawing.Point(120, 26)
        Me.edConto.Name = "edConto"
        Me.edConto.NTSDbField = ""
        Me.edConto.NTSFormat = "0"
        Me.edConto.NTSForzaVisZoom = False
        Me.edConto.NTSOldValue = ""
        Me.edConto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edConto.Properties.Appearance.Options.UseBackColor = True
        Me.edConto.Properties.Appearance.Options.UseTextOptions = True
        Me.edConto.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edConto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edConto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edConto.Properties.AutoHeight = False
        Me.edConto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edConto.Properties.MaxLength = 65536
        Me.edConto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConto.Size = New System.Drawing.Size(102, 20)
        Me.edConto.TabIndex = 78
        '
        'edAlfpro2
        '
        Me.edAlfpro2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edAlfpro2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfpro2.EditValue = ""
        Me.edAlfpro2.Location = New System.Drawing.Point(649, 3)
        Me.edAlfpro2.Name = "edAlfpro2"
        Me.edAlfpro2.NTSDbField = ""
        Me.edAlfpro2.NTSForzaVisZoom = False
        Me.edAlfpro2.NTSOldValue = ""
        Me.edAlfpro2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAlfpro2.Properties.Appearance.Options.UseBackColor = True
        Me.edAlfpro2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAlfpro2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAlfpro2.Properties.AutoHeight = False
        Me.edAlfpro2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAlfpro2.Properties.MaxLength = 65536
        Me.edAlfpro2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAlfpro2.Size = New System.Drawing.Size(45, 20)
        Me.edAlfpro2.TabIndex = 75
        '
        'lbProt1
        '
        Me.lbProt1.AutoSize = True
        Me.lbProt1.BackColor = System.Drawing.Color.Transparent
        Me.lbProt1.Location = New System.Drawing.Point(165, 6)
        Me.lbProt1.Name = "lbProt1"
        Me.lbProt1.NTSDbField = ""
        Me.lbProt1.Size = New System.Drawing.Size(31, 13)
        Me.lbProt1.TabIndex = 68
        Me.lbProt1.Text = "Prot."
        Me.lbProt1.Tooltip = ""
        Me.lbProt1.UseMnemonic = False
        '
        'lbClifornlabel
        '
        Me.lbClifornlabel.AutoSize = True
        Me.lbClifornlabel.BackColor = System.Drawing.Color.Transparent
        Me.lbClifornlabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbClifornlabel.Location = New System.Drawing.Point(2, 30)
        Me.lbClifornlabel.Name = "lbClifornlabel"
        Me.lbClifornlabel.NTSDbField = ""
        Me.lbClifornlabel.Size = New System.Drawing.Size(112, 13)
        Me.lbClifornlabel.TabIndex = 77
        Me.lbClifornlabel.Text = "Cod. conto C/F  (D)"
        Me.lbClifornlabel.Tooltip = ""
        Me.lbClifornlabel.UseMnemonic = False
        '
        'edAlfpro1
        '
        Me.edAlfpro1.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfpro1.EditValue = ""
        Me.edAlfpro1.Location = New System.Drawing.Point(196, 3)
        Me.edAlfpro1.Name = "edAlfpro1"
        Me.edAlfpro1.NTSDbField = ""
        Me.edAlfpro1.NTSForzaVisZoom = False
        Me.edAlfpro1.NTSOldValue = ""
        Me.edAlfpro1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAlfpro1.Properties.Appearance.Options.UseBackColor = True
        Me.edAlfpro1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAlfpro1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAlfpro1.Properties.AutoHeight = False
        Me.edAlfpro1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAlfpro1.Properties.MaxLength = 65536
        Me.edAlfpro1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAlfpro1.Size = New System.Drawing.Size(45, 20)
        Me.edAlfpro1.TabIndex = 69
        '
        'edNumpro1
        '
        Me.edNumpro1.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumpro1.EditValue = "0"
        Me.edNumpro1.Location = New System.Drawing.Point(242, 3)
        Me.edNumpro1.Name = "edNumpro1"
        Me.edNumpro1.NTSDbField = ""
        Me.edNumpro1.NTSFormat = "0"
        Me.edNumpro1.NTSForzaVisZoom = False
        Me.edNumpro1.NTSOldValue = ""
        Me.edNumpro1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumpro1.Properties.Appearance.Options.UseBackColor = True
        Me.edNumpro1.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumpro1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumpro1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumpro1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumpro1.Properties.AutoHeight = False
        Me.edNumpro1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumpro1.Properties.MaxLength = 65536
        Me.edNumpro1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumpro1.Size = New System.Drawing.Size(72, 20)
        Me.edNumpro1.TabIndex = 70
        '
        'NtsLabel6
        '
        Me.NtsLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NtsLabel6.AutoSize = True
        Me.NtsLabel6.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel6.Location = New System.Drawing.Point(462, 73)
        Me.NtsLabel6.Name = "NtsLabel6"
        Me.NtsLabel6.NTSDbField = ""
        Me.NtsLabel6.Size = New System.Drawing.Size(124, 13)
        Me.NtsLabel6.TabIndex = 84
        Me.NtsLabel6.Text = "Partita: Serie/Num/Anno"
        Me.NtsLabel6.Tooltip = ""
        Me.NtsLabel6.UseMnemonic = False
        '
        'NtsLabel5
        '
        Me.NtsLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NtsLabel5.AutoSize = True
        Me.NtsLabel5.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel5.Location = New System.Drawing.Point(678, 111)
        Me.NtsLabel5.Name = "NtsLabel5"
        Me.NtsLabel5.NTSDbField = ""
        Me.NtsLabel5.Size = New System.Drawing.Size(91, 13)
        Me.NtsLabel5.TabIndex = 77
        Me.NtsLabel5.Text = "Data competenza"
        Me.NtsLabel5.Tooltip = ""
        Me.NtsLabel5.UseMnemonic = False
        '
        'edDtcomPlaf
        '
        Me.edDtcomPlaf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDtcomPlaf.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDtcomPlaf.EditValue = "09/07/2006"
        Me.edDtcomPlaf.Location = New System.Drawing.Point(676, 151)
        Me.edDtcomPlaf.Name = "edDtcomPlaf"
        Me.edDtcomPlaf.NTSDbField = ""
        Me.edDtcomPlaf.NTSForzaVisZoom = False
        Me.edDtcomPlaf.NTSOldValue = "09/07/2006"
        Me.edDtcomPlaf.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDtcomPlaf.Properties.Appearance.Options.UseBackColor = True
        Me.edDtcomPlaf.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDtcomPlaf.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDtcomPlaf.Properties.AutoHeight = False
        Me.edDtcomPlaf.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDtcomPlaf.Properties.MaxLength = 65536
        Me.edDtcomPlaf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDtcomPlaf.Size = New System.Drawing.Size(93, 20)
        Me.edDtcomPlaf.TabIndex = 80
        Me.edDtcomPlaf.TabStop = False
        '
        'edDtcomIva
        '
        Me.edDtcomIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edDtcomIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDtcomIva.EditValue = "09/07/2006"
        Me.edDtcomIva.Location = New System.Drawing.Point(676, 127)
        Me.edDtcomIva.Name = "edDtcomIva"
        Me.edDtcomIva.NTSDbField = ""
        Me.edDtcomIva.NTSForzaVisZoom = False
        Me.edDtcomIva.NTSOldValue = "09/07/2006"
        Me.edDtcomIva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDtcomIva.Properties.Appearance.Options.UseBackColor = True
        Me.edDtcomIva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDtcomIva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDtcomIva.Properties.AutoHeight = False
        Me.edDtcomIva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDtcomIva.Properties.MaxLength = 65536
        Me.edDtcomIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDtcomIva.Size = New System.Drawing.Size(93, 20)
        Me.edDtcomIva.TabIndex = 79
        Me.edDtcomIva.TabStop = False
        '
        'fmFilt
        '
        Me.fmFilt.AllowDrop = True
        Me.fmFilt.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFilt.Appearance.Options.UseBackColor = True
    End Sub

End Class
