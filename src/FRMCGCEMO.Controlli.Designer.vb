Partial Class FRMCGCEMO
    Inherits SytaVan.FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGCEMO))
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbNuovo = New SytaVan.NTSBarButtonItem
        Me.tlbSalva = New SytaVan.NTSBarButtonItem
        Me.tlbRipristina = New SytaVan.NTSBarButtonItem
        Me.tlbCancella = New SytaVan.NTSBarButtonItem
        Me.tlbZoom = New SytaVan.NTSBarButtonItem
        Me.tlbFiscale = New SytaVan.NTSBarButtonItem
        Me.tlbCivilistico = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.NtsBar1 = New SytaVan.NTSBar
        Me.pnTop = New SytaVan.NTSPanel
        Me.pnCausale = New SytaVan.NTSPanel
        Me.cmdCreaCesp = New SytaVan.NTSButton
        Me.edTotimpCg = New SytaVan.NTSTextBoxNum
        Me.lbTotimpCg = New SytaVan.NTSLabel
        Me.lbCausale = New SytaVan.NTSLabel
        Me.lbCausalelabel = New SytaVan.NTSLabel
        Me.edCausale = New SytaVan.NTSTextBoxNum
        Me.fmEstremireg = New SytaVan.NTSGroupBox
        Me.lbNumregpn = New SytaVan.NTSLabel
        Me.edRigaregpn = New SytaVan.NTSTextBoxNum
        Me.edNumregpn = New SytaVan.NTSTextBoxNum
        Me.lbDatregpn = New SytaVan.NTSLabel
        Me.edDatregpn = New SytaVan.NTSTextBoxData
        Me.pnBottom = New SytaVan.NTSPanel
        Me.lbAnndoc = New SytaVan.NTSLabel
        Me.edAnndoc = New SytaVan.NTSTextBoxNum
        Me.lbDatdoc = New SytaVan.NTSLabel
        Me.edDatdoc = New SytaVan.NTSTextBoxData
        Me.lbAlfprot = New SytaVan.NTSLabel
        Me.lbAlfdoc = New SytaVan.NTSLabel
        Me.edAlfprot = New SytaVan.NTSTextBoxStr
        Me.edAlfdoc = New SytaVan.NTSTextBoxStr
        Me.lbNumpro = New SytaVan.NTSLabel
        Me.lbNumdoc = New SytaVan.NTSLabel
        Me.lbConto = New SytaVan.NTSTextBoxStr
        Me.lbContoLabel = New SytaVan.NTSLabel
        Me.edNumpro = New SytaVan.NTSTextBoxNum
        Me.edNumdoc = New SytaVan.NTSTextBoxNum
        Me.edConto = New SytaVan.NTSTextBoxNum
        Me.cmdTotali = New SytaVan.NTSButton
        Me.edDescr = New SytaVan.NTSTextBoxStr
        Me.lbDescr = New SytaVan.NTSLabel
        Me.pnGrid = New SytaVan.NTSPanel
        Me.grCemo = New SytaVan.NTSGrid
        Me.grvCemo = New SytaVan.NTSGridView
        Me.me_civvalcesced = New SytaVan.NTSGridColumn
        Me.me_codcesp = New SytaVan.NTSGridColumn
        Me.xx_codcesp = New SytaVan.NTSGridColumn
        Me.me_valore = New SytaVan.NTSGridColumn
        Me.me_civvalore = New SytaVan.NTSGridColumn
        Me.me_quant = New SytaVan.NTSGridColumn
        Me.me_iva = New SytaVan.NTSGridColumn
        Me.me_valvend = New SytaVan.NTSGridColumn
        Me.me_civvalvend = New SytaVan.NTSGridColumn
        Me.me_valcesced = New SytaVan.NTSGridColumn
        Me.me_plusval = New SytaVan.NTSGridColumn
        Me.me_minusval = New SytaVan.NTSGridColumn
        Me.me_plusvaltas = New SytaVan.NTSGridColumn
        Me.me_minusnoded = New SytaVan.NTSGridColumn
        Me.me_civplusval = New SytaVan.NTSGridColumn
        Me.me_civminusval = New SytaVan.NTSGridColumn
        Me.me_tipoamm = New SytaVan.NTSGridColumn
        Me.me_aliq = New SytaVan.NTSGridColumn
        Me.me_aliqant = New SytaVan.NTSGridColumn
        Me.me_foamm = New SytaVan.NTSGridColumn
        Me.me_foamant = New SytaVan.NTSGridColumn
        Me.me_foamac = New SytaVan.NTSGridColumn
        Me.me_amnoded = New SytaVan.NTSGridColumn
        Me.me_amannoded = New SytaVan.NTSGridColumn
        Me.me_amacnoded = New SytaVan.NTSGridColumn
        Me.me_foamim = New SytaVan.NTSGridColumn
        Me.me_foamma = New SytaVan.NTSGridColumn
        Me.me_foamspe = New SytaVan.NTSGridColumn
        Me.me_ammded = New SytaVan.NTSGridColumn
        Me.me_amnodedf = New SytaVan.NTSGridColumn
        Me.me_aliqnorm = New SytaVan.NTSGridColumn
        Me.me_ridinfmin = New SytaVan.NTSGridColumn
        Me.me_civtipoamm = New SytaVan.NTSGridColumn
        Me.me_civaliq = New SytaVan.NTSGridColumn
        Me.me_civaliqant = New SytaVan.NTSGridColumn
        Me.me_civfoamm = New SytaVan.NTSGridColumn
        Me.me_civfoamant = New SytaVan.NTSGridColumn
        Me.me_civfoamac = New SytaVan.NTSGridColumn
        Me.me_civfoamim = New SytaVan.NTSGridColumn
        Me.me_civfoamma = New SytaVan.NTSGridColumn
        Me.me_civfoamspe = New SytaVan.NTSGridColumn
        Me.me_riga = New SytaVan.NTSGridColumn
        Me.me_datreg = New SytaVan.NTSGridColumn
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnCausale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCausale.SuspendLayout()
        CType(Me.edTotimpCg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCausale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmEstremireg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmEstremireg.SuspendLayout()
        CType(Me.edRigaregpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumregpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatregpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBottom.SuspendLayout()
        CType(Me.edAnndoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfprot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumpro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grCemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvCemo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFiscale, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCivilistico), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci, True)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbNuovo
        '
        Me.tlbNuovo.Caption = "Nuovo"
        Me.tlbNuovo.Glyph = CType(resources.GetObject("tlbNuovo.Glyph"), System.Drawing.Image)
        Me.tlbNuovo.GlyphPath = ""
        Me.tlbNuovo.Id = 0
        Me.tlbNuovo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.tlbNuovo.Name = "tlbNuovo"
        Me.tlbNuovo.Visible = True
        '
        'tlbSalva
        '
        Me.tlbSalva.Caption = "Salva"
        Me.tlbSalva.Glyph = CType(resources.GetObject("tlbSalva.Glyph"), System.Drawing.Image)
        Me.tlbSalva.GlyphPath = ""
        Me.tlbSalva.Id = 2
        Me.tlbSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.tlbSalva.Name = "tlbSalva"
        Me.tlbSalva.Visible = True
        '
        'tlbRipristina
        '
        Me.tlbRipristina.Caption = "Ripristina"
        Me.tlbRipristina.Glyph = CType(resources.GetObject("tlbRipristina.Glyph"), System.Drawing.Image)
        Me.tlbRipristina.GlyphPath = ""
        Me.tlbRipristina.Id = 1
        Me.tlbRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.tlbRipristina.Name = "tlbRipristina"
        Me.tlbRipristina.Visible = True
        '
        'tlbCancella
        '
        Me.tlbCancella.Caption = "Cancella"
        Me.tlbCancella.Glyph = CType(resources.GetObject("tlbCancella.Glyph"), System.Drawing.Image)
        Me.tlbCancella.GlyphPath = ""
        Me.tlbCancella.Id = 3
        Me.tlbCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.tlbCancella.Name = "tlbCancella"
        Me.tlbCancella.Visible = True
        '
        'tlbZoom
        '
        Me.tlbZoom.Caption = "Zoom"
        Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
        Me.tlbZoom.GlyphPath = ""
        Me.tlbZoom.Id = 4
        Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tlbZoom.Name = "tlbZoom"
        Me.tlbZoom.Visible = True
        '
        'tlbFiscale
        '
        Me.tlbFiscale.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tlbFiscale.Caption = "Dividi"
        Me.tlbFiscale.Down = True
        Me.tlbFiscale.Glyph = CType(resources.GetObject("tlbFiscale.Glyph"), System.Drawing.Image)
        Me.tlbFiscale.GlyphPath = ""
        Me.tlbFiscale.Id = 5
        Me.tlbFiscale.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys))
        Me.tlbFiscale.Name = "tlbFiscale"
        Me.tlbFiscale.Visible = True
        '
        'tlbCivilistico
        '
        Me.tlbCivilistico.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tlbCivilistico.Caption = "Civilistico"
        Me.tlbCivilistico.Glyph = CType(resources.GetObject("tlbCivilistico.Glyph"), System.Drawing.Image)
        Me.tlbCivilistico.GlyphPath = ""
        Me.tlbCivilistico.Id = 12
        Me.tlbCivilistico.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys))
        Me.tlbCivilistico.Name = "tlbCivilistico"
        Me.tlbCivilistico.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.GlyphPath = ""
        Me.tlbEsci.Id = 8
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbNuovo, Me.tlbRipristina, Me.tlbSalva, Me.tlbCancella, Me.tlbZoom, Me.tlbFiscale, Me.tlbEsci, Me.tlbCivilistico})
        Me.NtsBarManager1.MaxItemId = 13
        '
        'NtsBar1
        '
        Me.NtsBar1.DockCol = 0
        Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
        Me.NtsBar1.OptionsBar.DisableClose = True
        Me.NtsBar1.OptionsBar.DrawDragBorder = False
        Me.NtsBar1.OptionsBar.UseWholeRow = True
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.pnCausale)
        Me.pnTop.Controls.Add(Me.fmEstremireg)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 30)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(635, 94)
        Me.pnTop.TabIndex = 4
        Me.pnTop.Text = "NtsPanel1"
        '
        'pnCausale
        '
        Me.pnCausale.AllowDrop = True
        Me.pnCausale.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCausale.Appearance.Options.UseBackColor = True
        Me.pnCausale.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCausale.Controls.Add(Me.cmdCreaCesp)
        Me.pnCausale.Controls.Add(Me.edTotimpCg)
        Me.pnCausale.Controls.Add(Me.lbTotimpCg)
        Me.pnCausale.Controls.Add(Me.lbCausale)
        Me.pnCausale.Controls.Add(Me.lbCausalelabel)
        Me.pnCausale.Controls.Add(Me.edCausale)
        Me.pnCausale.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCausale.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnCausale.Location = New System.Drawing.Point(0, 0)
        Me.pnCausale.Name = "pnCausale"
        Me.pnCausale.NTSActiveTrasparency = True
        Me.pnCausale.Size = New System.Drawing.Size(380, 94)
        Me.pnCausale.TabIndex = 1
        Me.pnCausale.Text = "NtsPanel1"
        '
        'cmdCreaCesp
        '
        Me.cmdCreaCesp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreaCesp.ImagePath = ""
        Me.cmdCreaCesp.ImageText = ""
        Me.cmdCreaCesp.Location = New System.Drawing.Point(274, 60)
        Me.cmdCreaCesp.Name = "cmdCreaCesp"
        Me.cmdCreaCesp.NTSContextMenu = Nothing
        Me.cmdCreaCesp.Size = New System.Drawing.Size(93, 24)
        Me.cmdCreaCesp.TabIndex = 79
        Me.cmdCreaCesp.Text = "Crea cespite"
        '
        'edTotimpCg
        '
        Me.edTotimpCg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotimpCg.EditValue = "0"
        Me.edTotimpCg.Enabled = False
        Me.edTotimpCg.Location = New System.Drawing.Point(144, 60)
        Me.edTotimpCg.Name = "edTotimpCg"
        Me.edTotimpCg.NTSDbField = ""
        Me.edTotimpCg.NTSFormat = "0"
        Me.edTotimpCg.NTSForzaVisZoom = False
        Me.edTotimpCg.NTSOldValue = ""
        Me.edTotimpCg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTotimpCg.Properties.Appearance.Options.UseBackColor = True
        Me.edTotimpCg.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotimpCg.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotimpCg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTotimpCg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTotimpCg.Properties.AutoHeight = False
        Me.edTotimpCg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edTotimpCg.Properties.MaxLength = 65536
        Me.edTotimpCg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotimpCg.Size = New System.Drawing.Size(106, 20)
        Me.edTotimpCg.TabIndex = 65
        '
        'lbTotimpCg
        '
        Me.lbTotimpCg.AutoSize = True
        Me.lbTotimpCg.BackColor = System.Drawing.Color.Transparent
        Me.lbTotimpCg.Location = New System.Drawing.Point(12, 63)
        Me.lbTotimpCg.Name = "lbTotimpCg"
        Me.lbTotimpCg.NTSDbField = ""
        Me.lbTotimpCg.Size = New System.Drawing.Size(99, 13)
        Me.lbTotimpCg.TabIndex = 66
        Me.lbTotimpCg.Text = "Totale imp. in cont."
        Me.lbTotimpCg.Tooltip = ""
        Me.lbTotimpCg.UseMnemonic = False
        '
        'lbCausale
        '
        Me.lbCausale.BackColor = System.Drawing.Color.Transparent
        Me.lbCausale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCausale.Location = New System.Drawing.Point(144, 15)
        Me.lbCausale.Name = "lbCausale"
        Me.lbCausale.NTSDbField = ""
        Me.lbCausale.Size = New System.Drawing.Size(223, 20)
        Me.lbCausale.TabIndex = 53
        Me.lbCausale.Tooltip = ""
        Me.lbCausale.UseMnemonic = False
        '
        'lbCausalelabel
        '
        Me.lbCausalelabel.AutoSize = True
        Me.lbCausalelabel.BackColor = System.Drawing.Color.Transparent
        Me.lbCausalelabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCausalelabel.Location = New System.Drawing.Point(12, 18)
        Me.lbCausalelabel.Name = "lbCausalelabel"
        Me.lbCausalelabel.NTSDbField = ""
        Me.lbCausalelabel.Size = New System.Drawing.Size(45, 13)
        Me.lbCausalelabel.TabIndex = 51
        Me.lbCausalelabel.Text = "Causale"
        Me.lbCausalelabel.Tooltip = ""
        Me.lbCausalelabel.UseMnemonic = False
        '
        'edCausale
        '
        Me.edCausale.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCausale.EditValue = "0"
        Me.edCausale.Location = New System.Drawing.Point(87, 15)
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
        Me.edCausale.Size = New System.Drawing.Size(51, 20)
        Me.edCausale.TabIndex = 52
        '
        'fmEstremireg
        '
        Me.fmEstremireg.AllowDrop = True
        Me.fmEstremireg.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmEstremireg.Appearance.Options.UseBackColor = True
        Me.fmEstremireg.Controls.Add(Me.lbNumregpn)
        Me.fmEstremireg.Controls.Add(Me.edRigaregpn)
        Me.fmEstremireg.Controls.Add(Me.edNumregpn)
        Me.fmEstremireg.Controls.Add(Me.lbDatregpn)
        Me.fmEstremireg.Controls.Add(Me.edDatregpn)
        Me.fmEstremireg.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmEstremireg.Location = New System.Drawing.Point(386, 6)
        Me.fmEstremireg.Name = "fmEstremireg"
        Me.fmEstremireg.Size = New System.Drawing.Size(246, 82)
        Me.fmEstremireg.TabIndex = 0
        Me.fmEstremireg.Text = "Estremi registrazione"
        '
        'lbNumregpn
        '
        Me.lbNumregpn.AutoSize = True
        Me.lbNumregpn.BackColor = System.Drawing.Color.Transparent
        Me.lbNumregpn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumregpn.Location = New System.Drawing.Point(14, 58)
        Me.lbNumregpn.Name = "lbNumregpn"
        Me.lbNumregpn.NTSDbField = ""
        Me.lbNumregpn.Size = New System.Drawing.Size(72, 13)
        Me.lbNumregpn.TabIndex = 88
        Me.lbNumregpn.Text = "Numero / riga"
        Me.lbNumregpn.Tooltip = ""
        Me.lbNumregpn.UseMnemonic = False
        '
        'edRigaregpn
        '
        Me.edRigaregpn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRigaregpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRigaregpn.EditValue = "0"
        Me.edRigaregpn.Location = New System.Drawing.Point(178, 54)
        Me.edRigaregpn.Name = "edRigaregpn"
        Me.edRigaregpn.NTSDbField = ""
        Me.edRigaregpn.NTSFormat = "0"
        Me.edRigaregpn.NTSForzaVisZoom = False
        Me.edRigaregpn.NTSOldValue = ""
        Me.edRigaregpn.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRigaregpn.Properties.Appearance.Options.UseBackColor = True
        Me.edRigaregpn.Properties.Appearance.Options.UseTextOptions = True
        Me.edRigaregpn.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRigaregpn.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRigaregpn.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRigaregpn.Properties.AutoHeight = False
        Me.edRigaregpn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edRigaregpn.Properties.MaxLength = 65536
        Me.edRigaregpn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRigaregpn.Size = New System.Drawing.Size(59, 20)
        Me.edRigaregpn.TabIndex = 87
        Me.edRigaregpn.TabStop = False
        '
        'edNumregpn
        '
        Me.edNumregpn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNumregpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumregpn.EditValue = "0"
        Me.edNumregpn.Location = New System.Drawing.Point(92, 54)
        Me.edNumregpn.Name = "edNumregpn"
        Me.edNumregpn.NTSDbField = ""
        Me.edNumregpn.NTSFormat = "0"
        Me.edNumregpn.NTSForzaVisZoom = False
        Me.edNumregpn.NTSOldValue = ""
        Me.edNumregpn.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumregpn.Properties.Appearance.Options.UseBackColor = True
        Me.edNumregpn.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumregpn.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumregpn.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumregpn.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumregpn.Properties.AutoHeight = False
        Me.edNumregpn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edNumregpn.Properties.MaxLength = 65536
        Me.edNumregpn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumregpn.Size = New System.Drawing.Size(80, 20)
        Me.edNumregpn.TabIndex = 86
        Me.edNumregpn.TabStop = False
        '
        'lbDatregpn
        '
        Me.lbDatregpn.AutoSize = True
        Me.lbDatregpn.BackColor = System.Drawing.Color.Transparent
        Me.lbDatregpn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDatregpn.Location = New System.Drawing.Point(14, 34)
        Me.lbDatregpn.Name = "lbDatregpn"
        Me.lbDatregpn.NTSDbField = ""
        Me.lbDatregpn.Size = New System.Drawing.Size(30, 13)
        Me.lbDatregpn.TabIndex = 62
        Me.lbDatregpn.Text = "Data"
        Me.lbDatregpn.Tooltip = ""
        Me.lbDatregpn.UseMnemonic = False
        '
        'edDatregpn
        '
        Me.edDatregpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatregpn.EditValue = ""
        Me.edDatregpn.Location = New System.Drawing.Point(92, 31)
        Me.edDatregpn.Name = "edDatregpn"
        Me.edDatregpn.NTSDbField = ""
        Me.edDatregpn.NTSForzaVisZoom = False
        Me.edDatregpn.NTSOldValue = "09/07/2006"
        Me.edDatregpn.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatregpn.Properties.Appearance.Options.UseBackColor = True
        Me.edDatregpn.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatregpn.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatregpn.Properties.AutoHeight = False
        Me.edDatregpn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDatregpn.Properties.MaxLength = 65536
        Me.edDatregpn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatregpn.Size = New System.Drawing.Size(80, 20)
        Me.edDatregpn.TabIndex = 61
        '
        'pnBottom
        '
        Me.pnBottom.AllowDrop = True
        Me.pnBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBottom.Appearance.Options.UseBackColor = True
        Me.pnBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBottom.Controls.Add(Me.lbAnndoc)
        Me.pnBottom.Controls.Add(Me.edAnndoc)
        Me.pnBottom.Controls.Add(Me.lbDatdoc)
        Me.pnBottom.Controls.Add(Me.edDatdoc)
        Me.pnBottom.Controls.Add(Me.lbAlfprot)
        Me.pnBottom.Controls.Add(Me.lbAlfdoc)
        Me.pnBottom.Controls.Add(Me.edAlfprot)
        Me.pnBottom.Controls.Add(Me.edAlfdoc)
        Me.pnBottom.Controls.Add(Me.lbNumpro)
        Me.pnBottom.Controls.Add(Me.lbNumdoc)
        Me.pnBottom.Controls.Add(Me.lbConto)
        Me.pnBottom.Controls.Add(Me.lbContoLabel)
        Me.pnBottom.Controls.Add(Me.edNumpro)
        Me.pnBottom.Controls.Add(Me.edNumdoc)
        Me.pnBottom.Controls.Add(Me.edConto)
        Me.pnBottom.Controls.Add(Me.cmdTotali)
        Me.pnBottom.Controls.Add(Me.edDescr)
        Me.pnBottom.Controls.Add(Me.lbDescr)
        Me.pnBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnBottom.Location = New System.Drawing.Point(0, 314)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.NTSActiveTrasparency = True
        Me.pnBottom.Size = New System.Drawing.Size(635, 115)
        Me.pnBottom.TabIndex = 5
        Me.pnBottom.Text = "NtsPanel2"
        '
        'lbAnndoc
        '
        Me.lbAnndoc.AutoSize = True
        Me.lbAnndoc.BackColor = System.Drawing.Color.Transparent
        Me.lbAnndoc.Location = New System.Drawing.Point(257, 66)
        Me.lbAnndoc.Name = "lbAnndoc"
        Me.lbAnndoc.NTSDbField = ""
        Me.lbAnndoc.Size = New System.Drawing.Size(21, 13)
        Me.lbAnndoc.TabIndex = 95
        Me.lbAnndoc.Text = "del"
        Me.lbAnndoc.Tooltip = ""
        Me.lbAnndoc.UseMnemonic = False
        '
        'edAnndoc
        '
        Me.edAnndoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnndoc.EditValue = "0"
        Me.edAnndoc.Location = New System.Drawing.Point(279, 63)
        Me.edAnndoc.Name = "edAnndoc"
        Me.edAnndoc.NTSDbField = ""
        Me.edAnndoc.NTSFormat = "0"
        Me.edAnndoc.NTSForzaVisZoom = False
        Me.edAnndoc.NTSOldValue = ""
        Me.edAnndoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnndoc.Properties.Appearance.Options.UseBackColor = True
        Me.edAnndoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnndoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnndoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnndoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnndoc.Properties.AutoHeight = False
        Me.edAnndoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAnndoc.Properties.MaxLength = 65536
        Me.edAnndoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnndoc.Size = New System.Drawing.Size(51, 20)
        Me.edAnndoc.TabIndex = 94
        '
        'lbDatdoc
        '
        Me.lbDatdoc.AutoSize = True
        Me.lbDatdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbDatdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDatdoc.Location = New System.Drawing.Point(332, 66)
        Me.lbDatdoc.Name = "lbDatdoc"
        Me.lbDatdoc.NTSDbField = ""
        Me.lbDatdoc.Size = New System.Drawing.Size(54, 13)
        Me.lbDatdoc.TabIndex = 93
        Me.lbDatdoc.Text = "Data doc."
        Me.lbDatdoc.Tooltip = ""
        Me.lbDatdoc.UseMnemonic = False
        '
        'edDatdoc
        '
        Me.edDatdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatdoc.EditValue = ""
        Me.edDatdoc.Location = New System.Drawing.Point(392, 63)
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
        Me.edDatdoc.TabIndex = 92
        '
        'lbAlfprot
        '
        Me.lbAlfprot.AutoSize = True
        Me.lbAlfprot.BackColor = System.Drawing.Color.Transparent
        Me.lbAlfprot.Location = New System.Drawing.Point(194, 92)
        Me.lbAlfprot.Name = "lbAlfprot"
        Me.lbAlfprot.NTSDbField = ""
        Me.lbAlfprot.Size = New System.Drawing.Size(11, 13)
        Me.lbAlfprot.TabIndex = 91
        Me.lbAlfprot.Text = "/"
        Me.lbAlfprot.Tooltip = ""
        Me.lbAlfprot.UseMnemonic = False
        '
        'lbAlfdoc
        '
        Me.lbAlfdoc.AutoSize = True
        Me.lbAlfdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbAlfdoc.Location = New System.Drawing.Point(194, 66)
        Me.lbAlfdoc.Name = "lbAlfdoc"
        Me.lbAlfdoc.NTSDbField = ""
        Me.lbAlfdoc.Size = New System.Drawing.Size(11, 13)
        Me.lbAlfdoc.TabIndex = 90
        Me.lbAlfdoc.Text = "/"
        Me.lbAlfdoc.Tooltip = ""
        Me.lbAlfdoc.UseMnemonic = False
        '
        'edAlfprot
        '
        Me.edAlfprot.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfprot.Location = New System.Drawing.Point(209, 89)
        Me.edAlfprot.Name = "edAlfprot"
        Me.edAlfprot.NTSDbField = ""
        Me.edAlfprot.NTSForzaVisZoom = False
        Me.edAlfprot.NTSOldValue = ""
        Me.edAlfprot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAlfprot.Properties.Appearance.Options.UseBackColor = True
        Me.edAlfprot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAlfprot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAlfprot.Properties.AutoHeight = False
        Me.edAlfprot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAlfprot.Properties.MaxLength = 65536
        Me.edAlfprot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAlfprot.Size = New System.Drawing.Size(45, 20)
        Me.edAlfprot.TabIndex = 89
        '
        'edAlfdoc
        '
        Me.edAlfdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAlfdoc.Location = New System.Drawing.Point(209, 63)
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
        Me.edAlfdoc.TabIndex = 88
        '
        'lbNumpro
        '
        Me.lbNumpro.AutoSize = True
        Me.lbNumpro.BackColor = System.Drawing.Color.Transparent
        Me.lbNumpro.Location = New System.Drawing.Point(12, 92)
        Me.lbNumpro.Name = "lbNumpro"
        Me.lbNumpro.NTSDbField = ""
        Me.lbNumpro.Size = New System.Drawing.Size(69, 13)
        Me.lbNumpro.TabIndex = 87
        Me.lbNumpro.Text = "Protocollo N°"
        Me.lbNumpro.Tooltip = ""
        Me.lbNumpro.UseMnemonic = False
        '
        'lbNumdoc
        '
        Me.lbNumdoc.AutoSize = True
        Me.lbNumdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbNumdoc.Location = New System.Drawing.Point(12, 66)
        Me.lbNumdoc.Name = "lbNumdoc"
        Me.lbNumdoc.NTSDbField = ""
        Me.lbNumdoc.Size = New System.Drawing.Size(76, 13)
        Me.lbNumdoc.TabIndex = 86
        Me.lbNumdoc.Text = "Documento N°"
        Me.lbNumdoc.Tooltip = ""
        Me.lbNumdoc.UseMnemonic = False
        '
        'lbConto
        '
        Me.lbConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbConto.Location = New System.Drawing.Point(193, 37)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.NTSForzaVisZoom = False
        Me.lbConto.NTSOldValue = ""
        Me.lbConto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lbConto.Properties.Appearance.Options.UseBackColor = True
        Me.lbConto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.lbConto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.lbConto.Properties.AutoHeight = False
        Me.lbConto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.lbConto.Properties.MaxLength = 65536
        Me.lbConto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbConto.Size = New System.Drawing.Size(279, 20)
        Me.lbConto.TabIndex = 85
        '
        'lbContoLabel
        '
        Me.lbContoLabel.AutoSize = True
        Me.lbContoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbContoLabel.Location = New System.Drawing.Point(12, 40)
        Me.lbContoLabel.Name = "lbContoLabel"
        Me.lbContoLabel.NTSDbField = ""
        Me.lbContoLabel.Size = New System.Drawing.Size(70, 13)
        Me.lbContoLabel.TabIndex = 84
        Me.lbContoLabel.Text = "Cliente/Forn."
        Me.lbContoLabel.Tooltip = ""
        Me.lbContoLabel.UseMnemonic = False
        '
        'edNumpro
        '
        Me.edNumpro.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumpro.EditValue = "0"
        Me.edNumpro.Location = New System.Drawing.Point(100, 89)
        Me.edNumpro.Name = "edNumpro"
        Me.edNumpro.NTSDbField = ""
        Me.edNumpro.NTSFormat = "0"
        Me.edNumpro.NTSForzaVisZoom = False
        Me.edNumpro.NTSOldValue = ""
        Me.edNumpro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumpro.Properties.Appearance.Options.UseBackColor = True
        Me.edNumpro.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumpro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumpro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumpro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumpro.Properties.AutoHeight = False
        Me.edNumpro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edNumpro.Properties.MaxLength = 65536
        Me.edNumpro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumpro.Size = New System.Drawing.Size(88, 20)
        Me.edNumpro.TabIndex = 83
        '
        'edNumdoc
        '
        Me.edNumdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumdoc.EditValue = "0"
        Me.edNumdoc.Location = New System.Drawing.Point(100, 63)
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
        Me.edNumdoc.Size = New System.Drawing.Size(88, 20)
        Me.edNumdoc.TabIndex = 82
        '
        'edConto
        '
        Me.edConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConto.EditValue = "0"
        Me.edConto.Location = New System.Drawing.Point(100, 37)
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
        Me.edConto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConto.Properties.MaxLength = 65536
        Me.edConto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConto.Size = New System.Drawing.Size(87, 20)
        Me.edConto.TabIndex = 81
        '
        'cmdTotali
        '
        Me.cmdTotali.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTotali.ImagePath = ""
        Me.cmdTotali.ImageText = ""
        Me.cmdTotali.Location = New System.Drawing.Point(478, 11)
        Me.cmdTotali.Name = "cmdTotali"
        Me.cmdTotali.NTSContextMenu = Nothing
        Me.cmdTotali.Size = New System.Drawing.Size(145, 20)
        Me.cmdTotali.TabIndex = 80
        Me.cmdTotali.Text = "Totale valori"
        '
        'edDescr
        '
        Me.edDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr.Location = New System.Drawing.Point(100, 11)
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
        Me.edDescr.Size = New System.Drawing.Size(372, 20)
        Me.edDescr.TabIndex = 56
        '
        'lbDescr
        '
        Me.lbDescr.AutoSize = True
        Me.lbDescr.BackColor = System.Drawing.Color.Transparent
        Me.lbDescr.Location = New System.Drawing.Point(12, 14)
        Me.lbDescr.Name = "lbDescr"
        Me.lbDescr.NTSDbField = ""
        Me.lbDescr.Size = New System.Drawing.Size(61, 13)
        Me.lbDescr.TabIndex = 55
        Me.lbDescr.Text = "Descrizione"
        Me.lbDescr.Tooltip = ""
        Me.lbDescr.UseMnemonic = False
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGrid.Appearance.Options.UseBackColor = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grCemo)
        Me.pnGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 124)
        Me.pnGrid.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnGrid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(635, 190)
        Me.pnGrid.TabIndex = 5
        Me.pnGrid.Text = "NtsPanel2"
        '
        'grCemo
        '
        Me.grCemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grCemo.EmbeddedNavigator.Name = ""
        Me.grCemo.Location = New System.Drawing.Point(0, 0)
        Me.grCemo.MainView = Me.grvCemo
        Me.grCemo.Name = "grCemo"
        Me.grCemo.Size = New System.Drawing.Size(635, 190)
        Me.grCemo.TabIndex = 1
        Me.grCemo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvCemo})
        '
        'grvCemo
        '
        Me.grvCemo.ActiveFilterEnabled = False
        '
        'me_civvalcesced
        '
        Me.me_civvalcesced.AppearanceCell.Options.UseBackColor = True
        Me.me_civvalcesced.AppearanceCell.Options.UseTextOptions = True
        Me.me_civvalcesced.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civvalcesced.Caption = "Costo.stor.cesp.ceduto C"
        Me.me_civvalcesced.Enabled = True
        Me.me_civvalcesced.FieldName = "me_civvalcesced"
        Me.me_civvalcesced.Name = "me_civvalcesced"
        Me.me_civvalcesced.NTSRepositoryComboBox = Nothing
        Me.me_civvalcesced.NTSRepositoryItemCheck = Nothing
        Me.me_civvalcesced.NTSRepositoryItemMemo = Nothing
        Me.me_civvalcesced.NTSRepositoryItemText = Nothing
        Me.grvCemo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.me_codcesp, Me.xx_codcesp, Me.me_valore, Me.me_civvalore, Me.me_quant, Me.me_iva, Me.me_valvend, Me.me_civvalvend, Me.me_valcesced, Me.me_plusval, Me.me_minusval, Me.me_plusvaltas, Me.me_minusnoded, Me.me_civplusval, Me.me_civminusval, Me.me_tipoamm, Me.me_aliq, Me.me_aliqant, Me.me_foamm, Me.me_foamant, Me.me_foamac, Me.me_amnoded, Me.me_amannoded, Me.me_amacnoded, Me.me_foamim, Me.me_foamma, Me.me_foamspe, Me.me_ammded, Me.me_amnodedf, Me.me_aliqnorm, Me.me_ridinfmin, Me.me_civtipoamm, Me.me_civaliq, Me.me_civaliqant, Me.me_civfoamm, Me.me_civfoamant, Me.me_civfoamac, Me.me_civfoamim, Me.me_civfoamma, Me.me_civfoamspe, Me.me_riga, Me.me_datreg, Me.me_civvalcesced})
        Me.grvCemo.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvCemo.Enabled = True
        Me.grvCemo.GridControl = Me.grCemo
        Me.grvCemo.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvCemo.MinRowHeight = 14
        Me.grvCemo.Name = "grvCemo"
        Me.grvCemo.NTSAllowDelete = True
        Me.grvCemo.NTSAllowInsert = True
        Me.grvCemo.NTSAllowUpdate = True
        Me.grvCemo.NTSMenuContext = Nothing
        Me.grvCemo.OptionsCustomization.AllowRowSizing = True
        Me.grvCemo.OptionsFilter.AllowFilterEditor = False
        Me.grvCemo.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvCemo.OptionsNavigation.UseTabKey = False
        Me.grvCemo.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvCemo.OptionsView.ColumnAutoWidth = False
        Me.grvCemo.OptionsView.EnableAppearanceEvenRow = True
        Me.grvCemo.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvCemo.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvCemo.OptionsView.ShowGroupPanel = False
        Me.grvCemo.RowHeight = 16
        '
        'me_codcesp
        '
        Me.me_codcesp.AppearanceCell.Options.UseBackColor = True
        Me.me_codcesp.AppearanceCell.Options.UseTextOptions = True
        Me.me_codcesp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_codcesp.Caption = "Cod. cespite"
        Me.me_codcesp.Enabled = True
        Me.me_codcesp.FieldName = "me_codcesp"
        Me.me_codcesp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_codcesp.Name = "me_codcesp"
        Me.me_codcesp.NTSRepositoryComboBox = Nothing
        Me.me_codcesp.NTSRepositoryItemCheck = Nothing
        Me.me_codcesp.NTSRepositoryItemMemo = Nothing
        Me.me_codcesp.NTSRepositoryItemText = Nothing
        Me.me_codcesp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_codcesp.OptionsFilter.AllowFilter = False
        Me.me_codcesp.Visible = True
        Me.me_codcesp.VisibleIndex = 0
        '
        'xx_codcesp
        '
        Me.xx_codcesp.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.xx_codcesp.AppearanceCell.Options.UseBackColor = True
        Me.xx_codcesp.AppearanceCell.Options.UseTextOptions = True
        Me.xx_codcesp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_codcesp.Caption = "Descrizione"
        Me.xx_codcesp.Enabled = False
        Me.xx_codcesp.FieldName = "xx_codcesp"
        Me.xx_codcesp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_codcesp.Name = "xx_codcesp"
        Me.xx_codcesp.NTSRepositoryComboBox = Nothing
        Me.xx_codcesp.NTSRepositoryItemCheck = Nothing
        Me.xx_codcesp.NTSRepositoryItemMemo = Nothing
        Me.xx_codcesp.NTSRepositoryItemText = Nothing
        Me.xx_codcesp.OptionsColumn.AllowEdit = False
        Me.xx_codcesp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_codcesp.OptionsColumn.ReadOnly = True
        Me.xx_codcesp.OptionsFilter.AllowFilter = False
        Me.xx_codcesp.Visible = True
        Me.xx_codcesp.VisibleIndex = 1
        '
        'me_valore
        '
        Me.me_valore.AppearanceCell.Options.UseBackColor = True
        Me.me_valore.AppearanceCell.Options.UseTextOptions = True
        Me.me_valore.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_valore.Caption = "Valore cespite"
        Me.me_valore.Enabled = True
        Me.me_valore.FieldName = "me_valore"
        Me.me_valore.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_valore.Name = "me_valore"
        Me.me_valore.NTSRepositoryComboBox = Nothing
        Me.me_valore.NTSRepositoryItemCheck = Nothing
        Me.me_valore.NTSRepositoryItemMemo = Nothing
        Me.me_valore.NTSRepositoryItemText = Nothing
        Me.me_valore.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_valore.OptionsFilter.AllowFilter = False
        Me.me_valore.Visible = True
        Me.me_valore.VisibleIndex = 2
        '
        'me_civvalore
        '
        Me.me_civvalore.AppearanceCell.Options.UseBackColor = True
        Me.me_civvalore.AppearanceCell.Options.UseTextOptions = True
        Me.me_civvalore.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civvalore.Caption = "Valore cespite C"
        Me.me_civvalore.Enabled = True
        Me.me_civvalore.FieldName = "me_civvalore"
        Me.me_civvalore.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civvalore.Name = "me_civvalore"
        Me.me_civvalore.NTSRepositoryComboBox = Nothing
        Me.me_civvalore.NTSRepositoryItemCheck = Nothing
        Me.me_civvalore.NTSRepositoryItemMemo = Nothing
        Me.me_civvalore.NTSRepositoryItemText = Nothing
        Me.me_civvalore.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civvalore.OptionsFilter.AllowFilter = False
        Me.me_civvalore.Visible = True
        Me.me_civvalore.VisibleIndex = 3
        '
        'me_quant
        '
        Me.me_quant.AppearanceCell.Options.UseBackColor = True
        Me.me_quant.AppearanceCell.Options.UseTextOptions = True
        Me.me_quant.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_quant.Caption = "Quantità"
        Me.me_quant.Enabled = True
        Me.me_quant.FieldName = "me_quant"
        Me.me_quant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_quant.Name = "me_quant"
        Me.me_quant.NTSRepositoryComboBox = Nothing
        Me.me_quant.NTSRepositoryItemCheck = Nothing
        Me.me_quant.NTSRepositoryItemMemo = Nothing
        Me.me_quant.NTSRepositoryItemText = Nothing
        Me.me_quant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_quant.OptionsFilter.AllowFilter = False
        Me.me_quant.Visible = True
        Me.me_quant.VisibleIndex = 4
        '
        'me_iva
        '
        Me.me_iva.AppearanceCell.Options.UseBackColor = True
        Me.me_iva.AppearanceCell.Options.UseTextOptions = True
        Me.me_iva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_iva.Caption = "Iva"
        Me.me_iva.Enabled = True
        Me.me_iva.FieldName = "me_iva"
        Me.me_iva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_iva.Name = "me_iva"
        Me.me_iva.NTSRepositoryComboBox = Nothing
        Me.me_iva.NTSRepositoryItemCheck = Nothing
        Me.me_iva.NTSRepositoryItemMemo = Nothing
        Me.me_iva.NTSRepositoryItemText = Nothing
        Me.me_iva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_iva.OptionsFilter.AllowFilter = False
        Me.me_iva.Visible = True
        Me.me_iva.VisibleIndex = 5
        '
        'me_valvend
        '
        Me.me_valvend.AppearanceCell.Options.UseBackColor = True
        Me.me_valvend.AppearanceCell.Options.UseTextOptions = True
        Me.me_valvend.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_valvend.Caption = "Valore di cessione"
        Me.me_valvend.Enabled = True
        Me.me_valvend.FieldName = "me_valvend"
        Me.me_valvend.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_valvend.Name = "me_valvend"
        Me.me_valvend.NTSRepositoryComboBox = Nothing
        Me.me_valvend.NTSRepositoryItemCheck = Nothing
        Me.me_valvend.NTSRepositoryItemMemo = Nothing
        Me.me_valvend.NTSRepositoryItemText = Nothing
        Me.me_valvend.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_valvend.OptionsFilter.AllowFilter = False
        Me.me_valvend.Visible = True
        Me.me_valvend.VisibleIndex = 6
        '
        'me_civvalvend
        '
        Me.me_civvalvend.AppearanceCell.Options.UseBackColor = True
        Me.me_civvalvend.AppearanceCell.Options.UseTextOptions = True
        Me.me_civvalvend.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civvalvend.Caption = "Valore di cessione C"
        Me.me_civvalvend.Enabled = True
        Me.me_civvalvend.FieldName = "me_civvalvend"
        Me.me_civvalvend.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civvalvend.Name = "me_civvalvend"
        Me.me_civvalvend.NTSRepositoryComboBox = Nothing
        Me.me_civvalvend.NTSRepositoryItemCheck = Nothing
        Me.me_civvalvend.NTSRepositoryItemMemo = Nothing
        Me.me_civvalvend.NTSRepositoryItemText = Nothing
        Me.me_civvalvend.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civvalvend.OptionsFilter.AllowFilter = False
        Me.me_civvalvend.Visible = True
        Me.me_civvalvend.VisibleIndex = 7
        '
        'me_valcesced
        '
        Me.me_valcesced.AppearanceCell.Options.UseBackColor = True
        Me.me_valcesced.AppearanceCell.Options.UseTextOptions = True
        Me.me_valcesced.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_valcesced.Caption = "Costo.stor.cesp.ceduto"
        Me.me_valcesced.Enabled = True
        Me.me_valcesced.FieldName = "me_valcesced"
        Me.me_valcesced.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_valcesced.Name = "me_valcesced"
        Me.me_valcesced.NTSRepositoryComboBox = Nothing
        Me.me_valcesced.NTSRepositoryItemCheck = Nothing
        Me.me_valcesced.NTSRepositoryItemMemo = Nothing
        Me.me_valcesced.NTSRepositoryItemText = Nothing
        Me.me_valcesced.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_valcesced.OptionsFilter.AllowFilter = False
        Me.me_valcesced.Visible = True
        Me.me_valcesced.VisibleIndex = 8
        '
        'me_plusval
        '
        Me.me_plusval.AppearanceCell.Options.UseBackColor = True
        Me.me_plusval.AppearanceCell.Options.UseTextOptions = True
        Me.me_plusval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_plusval.Caption = "Plusvalenze"
        Me.me_plusval.Enabled = True
        Me.me_plusval.FieldName = "me_plusval"
        Me.me_plusval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_plusval.Name = "me_plusval"
        Me.me_plusval.NTSRepositoryComboBox = Nothing
        Me.me_plusval.NTSRepositoryItemCheck = Nothing
        Me.me_plusval.NTSRepositoryItemMemo = Nothing
        Me.me_plusval.NTSRepositoryItemText = Nothing
        Me.me_plusval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_plusval.OptionsFilter.AllowFilter = False
        Me.me_plusval.Visible = True
        Me.me_plusval.VisibleIndex = 9
        '
        'me_minusval
        '
        Me.me_minusval.AppearanceCell.Options.UseBackColor = True
        Me.me_minusval.AppearanceCell.Options.UseTextOptions = True
        Me.me_minusval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_minusval.Caption = "Minusvalenze"
        Me.me_minusval.Enabled = True
        Me.me_minusval.FieldName = "me_minusval"
        Me.me_minusval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_minusval.Name = "me_minusval"
        Me.me_minusval.NTSRepositoryComboBox = Nothing
        Me.me_minusval.NTSRepositoryItemCheck = Nothing
        Me.me_minusval.NTSRepositoryItemMemo = Nothing
        Me.me_minusval.NTSRepositoryItemText = Nothing
        Me.me_minusval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_minusval.OptionsFilter.AllowFilter = False
        Me.me_minusval.Visible = True
        Me.me_minusval.VisibleIndex = 10
        '
        'me_plusvaltas
        '
        Me.me_plusvaltas.AppearanceCell.Options.UseBackColor = True
        Me.me_plusvaltas.AppearanceCell.Options.UseTextOptions = True
        Me.me_plusvaltas.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_plusvaltas.Caption = "Plusval. non tass."
        Me.me_plusvaltas.Enabled = True
        Me.me_plusvaltas.FieldName = "me_plusvaltas"
        Me.me_plusvaltas.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_plusvaltas.Name = "me_plusvaltas"
        Me.me_plusvaltas.NTSRepositoryComboBox = Nothing
        Me.me_plusvaltas.NTSRepositoryItemCheck = Nothing
        Me.me_plusvaltas.NTSRepositoryItemMemo = Nothing
        Me.me_plusvaltas.NTSRepositoryItemText = Nothing
        Me.me_plusvaltas.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_plusvaltas.OptionsFilter.AllowFilter = False
        Me.me_plusvaltas.Visible = True
        Me.me_plusvaltas.VisibleIndex = 11
        '
        'me_minusnoded
        '
        Me.me_minusnoded.AppearanceCell.Options.UseBackColor = True
        Me.me_minusnoded.AppearanceCell.Options.UseTextOptions = True
        Me.me_minusnoded.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_minusnoded.Caption = "Minusval. inded."
        Me.me_minusnoded.Enabled = True
        Me.me_minusnoded.FieldName = "me_minusnoded"
        Me.me_minusnoded.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_minusnoded.Name = "me_minusnoded"
        Me.me_minusnoded.NTSRepositoryComboBox = Nothing
        Me.me_minusnoded.NTSRepositoryItemCheck = Nothing
        Me.me_minusnoded.NTSRepositoryItemMemo = Nothing
        Me.me_minusnoded.NTSRepositoryItemText = Nothing
        Me.me_minusnoded.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_minusnoded.OptionsFilter.AllowFilter = False
        Me.me_minusnoded.Visible = True
        Me.me_minusnoded.VisibleIndex = 12
        '
        'me_civplusval
        '
        Me.me_civplusval.AppearanceCell.Options.UseBackColor = True
        Me.me_civplusval.AppearanceCell.Options.UseTextOptions = True
        Me.me_civplusval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civplusval.Caption = "Plusvalenze C"
        Me.me_civplusval.Enabled = True
        Me.me_civplusval.FieldName = "me_civplusval"
        Me.me_civplusval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civplusval.Name = "me_civplusval"
        Me.me_civplusval.NTSRepositoryComboBox = Nothing
        Me.me_civplusval.NTSRepositoryItemCheck = Nothing
        Me.me_civplusval.NTSRepositoryItemMemo = Nothing
        Me.me_civplusval.NTSRepositoryItemText = Nothing
        Me.me_civplusval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civplusval.OptionsFilter.AllowFilter = False
        Me.me_civplusval.Visible = True
        Me.me_civplusval.VisibleIndex = 13
        '
        'me_civminusval
        '
        Me.me_civminusval.AppearanceCell.Options.UseBackColor = True
        Me.me_civminusval.AppearanceCell.Options.UseTextOptions = True
        Me.me_civminusval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civminusval.Caption = "Minusvalenze C"
        Me.me_civminusval.Enabled = True
        Me.me_civminusval.FieldName = "me_civminusval"
        Me.me_civminusval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civminusval.Name = "me_civminusval"
        Me.me_civminusval.NTSRepositoryComboBox = Nothing
        Me.me_civminusval.NTSRepositoryItemCheck = Nothing
        Me.me_civminusval.NTSRepositoryItemMemo = Nothing
        Me.me_civminusval.NTSRepositoryItemText = Nothing
        Me.me_civminusval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civminusval.OptionsFilter.AllowFilter = False
        Me.me_civminusval.Visible = True
        Me.me_civminusval.VisibleIndex = 14
        '
        'me_tipoamm
        '
        Me.me_tipoamm.AppearanceCell.Options.UseBackColor = True
        Me.me_tipoamm.AppearanceCell.Options.UseTextOptions = True
        Me.me_tipoamm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_tipoamm.Caption = "Tipo amm.to"
        Me.me_tipoamm.Enabled = True
        Me.me_tipoamm.FieldName = "me_tipoamm"
        Me.me_tipoamm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_tipoamm.Name = "me_tipoamm"
        Me.me_tipoamm.NTSRepositoryComboBox = Nothing
        Me.me_tipoamm.NTSRepositoryItemCheck = Nothing
        Me.me_tipoamm.NTSRepositoryItemMemo = Nothing
        Me.me_tipoamm.NTSRepositoryItemText = Nothing
        Me.me_tipoamm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_tipoamm.OptionsFilter.AllowFilter = False
        Me.me_tipoamm.Visible = True
        Me.me_tipoamm.VisibleIndex = 15
        '
        'me_aliq
        '
        Me.me_aliq.AppearanceCell.Options.UseBackColor = True
        Me.me_aliq.AppearanceCell.Options.UseTextOptions = True
        Me.me_aliq.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_aliq.Caption = "Aliq.Fisc."
        Me.me_aliq.Enabled = True
        Me.me_aliq.FieldName = "me_aliq"
        Me.me_aliq.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_aliq.Name = "me_aliq"
        Me.me_aliq.NTSRepositoryComboBox = Nothing
        Me.me_aliq.NTSRepositoryItemCheck = Nothing
        Me.me_aliq.NTSRepositoryItemMemo = Nothing
        Me.me_aliq.NTSRepositoryItemText = Nothing
        Me.me_aliq.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_aliq.OptionsFilter.AllowFilter = False
        Me.me_aliq.Visible = True
        Me.me_aliq.VisibleIndex = 16
        '
        'me_aliqant
        '
        Me.me_aliqant.AppearanceCell.Options.UseBackColor = True
        Me.me_aliqant.AppearanceCell.Options.UseTextOptions = True
        Me.me_aliqant.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_aliqant.Caption = "Aliq. Ant.Fisc."
        Me.me_aliqant.Enabled = True
        Me.me_aliqant.FieldName = "me_aliqant"
        Me.me_aliqant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_aliqant.Name = "me_aliqant"
        Me.me_aliqant.NTSRepositoryComboBox = Nothing
        Me.me_aliqant.NTSRepositoryItemCheck = Nothing
        Me.me_aliqant.NTSRepositoryItemMemo = Nothing
        Me.me_aliqant.NTSRepositoryItemText = Nothing
        Me.me_aliqant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_aliqant.OptionsFilter.AllowFilter = False
        Me.me_aliqant.Visible = True
        Me.me_aliqant.VisibleIndex = 17
        '
        'me_foamm
        '
        Me.me_foamm.AppearanceCell.Options.UseBackColor = True
        Me.me_foamm.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamm.Caption = "F. amm.to"
        Me.me_foamm.Enabled = True
        Me.me_foamm.FieldName = "me_foamm"
        Me.me_foamm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamm.Name = "me_foamm"
        Me.me_foamm.NTSRepositoryComboBox = Nothing
        Me.me_foamm.NTSRepositoryItemCheck = Nothing
        Me.me_foamm.NTSRepositoryItemMemo = Nothing
        Me.me_foamm.NTSRepositoryItemText = Nothing
        Me.me_foamm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamm.OptionsFilter.AllowFilter = False
        Me.me_foamm.Visible = True
        Me.me_foamm.VisibleIndex = 18
        '
        'me_foamant
        '
        Me.me_foamant.AppearanceCell.Options.UseBackColor = True
        Me.me_foamant.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamant.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamant.Caption = "F. amm.to ant."
        Me.me_foamant.Enabled = True
        Me.me_foamant.FieldName = "me_foamant"
        Me.me_foamant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamant.Name = "me_foamant"
        Me.me_foamant.NTSRepositoryComboBox = Nothing
        Me.me_foamant.NTSRepositoryItemCheck = Nothing
        Me.me_foamant.NTSRepositoryItemMemo = Nothing
        Me.me_foamant.NTSRepositoryItemText = Nothing
        Me.me_foamant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamant.OptionsFilter.AllowFilter = False
        Me.me_foamant.Visible = True
        Me.me_foamant.VisibleIndex = 19
        '
        'me_foamac
        '
        Me.me_foamac.AppearanceCell.Options.UseBackColor = True
        Me.me_foamac.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamac.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamac.Caption = "F. amm.to acc."
        Me.me_foamac.Enabled = True
        Me.me_foamac.FieldName = "me_foamac"
        Me.me_foamac.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamac.Name = "me_foamac"
        Me.me_foamac.NTSRepositoryComboBox = Nothing
        Me.me_foamac.NTSRepositoryItemCheck = Nothing
        Me.me_foamac.NTSRepositoryItemMemo = Nothing
        Me.me_foamac.NTSRepositoryItemText = Nothing
        Me.me_foamac.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamac.OptionsFilter.AllowFilter = False
        Me.me_foamac.Visible = True
        Me.me_foamac.VisibleIndex = 20
        '
        'me_amnoded
        '
        Me.me_amnoded.AppearanceCell.Options.UseBackColor = True
        Me.me_amnoded.AppearanceCell.Options.UseTextOptions = True
        Me.me_amnoded.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_amnoded.Caption = "F. amm.to inded."
        Me.me_amnoded.Enabled = True
        Me.me_amnoded.FieldName = "me_amnoded"
        Me.me_amnoded.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_amnoded.Name = "me_amnoded"
        Me.me_amnoded.NTSRepositoryComboBox = Nothing
        Me.me_amnoded.NTSRepositoryItemCheck = Nothing
        Me.me_amnoded.NTSRepositoryItemMemo = Nothing
        Me.me_amnoded.NTSRepositoryItemText = Nothing
        Me.me_amnoded.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_amnoded.OptionsFilter.AllowFilter = False
        Me.me_amnoded.Visible = True
        Me.me_amnoded.VisibleIndex = 21
        '
        'me_amannoded
        '
        Me.me_amannoded.AppearanceCell.Options.UseBackColor = True
        Me.me_amannoded.AppearanceCell.Options.UseTextOptions = True
        Me.me_amannoded.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_amannoded.Caption = "F. amm.te inded. ant."
        Me.me_amannoded.Enabled = True
        Me.me_amannoded.FieldName = "me_amannoded"
        Me.me_amannoded.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_amannoded.Name = "me_amannoded"
        Me.me_amannoded.NTSRepositoryComboBox = Nothing
        Me.me_amannoded.NTSRepositoryItemCheck = Nothing
        Me.me_amannoded.NTSRepositoryItemMemo = Nothing
        Me.me_amannoded.NTSRepositoryItemText = Nothing
        Me.me_amannoded.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_amannoded.OptionsFilter.AllowFilter = False
        Me.me_amannoded.Visible = True
        Me.me_amannoded.VisibleIndex = 22
        '
        'me_amacnoded
        '
        Me.me_amacnoded.AppearanceCell.Options.UseBackColor = True
        Me.me_amacnoded.AppearanceCell.Options.UseTextOptions = True
        Me.me_amacnoded.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_amacnoded.Caption = "F. amm.to inded. acc."
        Me.me_amacnoded.Enabled = True
        Me.me_amacnoded.FieldName = "me_amacnoded"
        Me.me_amacnoded.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_amacnoded.Name = "me_amacnoded"
        Me.me_amacnoded.NTSRepositoryComboBox = Nothing
        Me.me_amacnoded.NTSRepositoryItemCheck = Nothing
        Me.me_amacnoded.NTSRepositoryItemMemo = Nothing
        Me.me_amacnoded.NTSRepositoryItemText = Nothing
        Me.me_amacnoded.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_amacnoded.OptionsFilter.AllowFilter = False
        Me.me_amacnoded.Visible = True
        Me.me_amacnoded.VisibleIndex = 23
        '
        'me_foamim
        '
        Me.me_foamim.AppearanceCell.Options.UseBackColor = True
        Me.me_foamim.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamim.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamim.Caption = "F. amm.to inf. al min."
        Me.me_foamim.Enabled = True
        Me.me_foamim.FieldName = "me_foamim"
        Me.me_foamim.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamim.Name = "me_foamim"
        Me.me_foamim.NTSRepositoryComboBox = Nothing
        Me.me_foamim.NTSRepositoryItemCheck = Nothing
        Me.me_foamim.NTSRepositoryItemMemo = Nothing
        Me.me_foamim.NTSRepositoryItemText = Nothing
        Me.me_foamim.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamim.OptionsFilter.AllowFilter = False
        Me.me_foamim.Visible = True
        Me.me_foamim.VisibleIndex = 24
        '
        'me_foamma
        '
        Me.me_foamma.AppearanceCell.Options.UseBackColor = True
        Me.me_foamma.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamma.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamma.Caption = "F. amm.to a mannaia"
        Me.me_foamma.Enabled = True
        Me.me_foamma.FieldName = "me_foamma"
        Me.me_foamma.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamma.Name = "me_foamma"
        Me.me_foamma.NTSRepositoryComboBox = Nothing
        Me.me_foamma.NTSRepositoryItemCheck = Nothing
        Me.me_foamma.NTSRepositoryItemMemo = Nothing
        Me.me_foamma.NTSRepositoryItemText = Nothing
        Me.me_foamma.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamma.OptionsFilter.AllowFilter = False
        Me.me_foamma.Visible = True
        Me.me_foamma.VisibleIndex = 25
        '
        'me_foamspe
        '
        Me.me_foamspe.AppearanceCell.Options.UseBackColor = True
        Me.me_foamspe.AppearanceCell.Options.UseTextOptions = True
        Me.me_foamspe.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_foamspe.Caption = "F. amm.to spesabile"
        Me.me_foamspe.Enabled = True
        Me.me_foamspe.FieldName = "me_foamspe"
        Me.me_foamspe.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_foamspe.Name = "me_foamspe"
        Me.me_foamspe.NTSRepositoryComboBox = Nothing
        Me.me_foamspe.NTSRepositoryItemCheck = Nothing
        Me.me_foamspe.NTSRepositoryItemMemo = Nothing
        Me.me_foamspe.NTSRepositoryItemText = Nothing
        Me.me_foamspe.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_foamspe.OptionsFilter.AllowFilter = False
        Me.me_foamspe.Visible = True
        Me.me_foamspe.VisibleIndex = 26
        '
        'me_ammded
        '
        Me.me_ammded.AppearanceCell.Options.UseBackColor = True
        Me.me_ammded.AppearanceCell.Options.UseTextOptions = True
        Me.me_ammded.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_ammded.Caption = "F. amm.to ded."
        Me.me_ammded.Enabled = True
        Me.me_ammded.FieldName = "me_ammded"
        Me.me_ammded.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_ammded.Name = "me_ammded"
        Me.me_ammded.NTSRepositoryComboBox = Nothing
        Me.me_ammded.NTSRepositoryItemCheck = Nothing
        Me.me_ammded.NTSRepositoryItemMemo = Nothing
        Me.me_ammded.NTSRepositoryItemText = Nothing
        Me.me_ammded.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_ammded.OptionsFilter.AllowFilter = False
        Me.me_ammded.Visible = True
        Me.me_ammded.VisibleIndex = 27
        '
        'me_amnodedf
        '
        Me.me_amnodedf.AppearanceCell.Options.UseBackColor = True
        Me.me_amnodedf.AppearanceCell.Options.UseTextOptions = True
        Me.me_amnodedf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_amnodedf.Caption = "F. amm.to ind. al term."
        Me.me_amnodedf.Enabled = True
        Me.me_amnodedf.FieldName = "me_amnodedf"
        Me.me_amnodedf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_amnodedf.Name = "me_amnodedf"
        Me.me_amnodedf.NTSRepositoryComboBox = Nothing
        Me.me_amnodedf.NTSRepositoryItemCheck = Nothing
        Me.me_amnodedf.NTSRepositoryItemMemo = Nothing
        Me.me_amnodedf.NTSRepositoryItemText = Nothing
        Me.me_amnodedf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_amnodedf.OptionsFilter.AllowFilter = False
        Me.me_amnodedf.Visible = True
        Me.me_amnodedf.VisibleIndex = 28
        '
        'me_aliqnorm
        '
        Me.me_aliqnorm.AppearanceCell.Options.UseBackColor = True
        Me.me_aliqnorm.AppearanceCell.Options.UseTextOptions = True
        Me.me_aliqnorm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_aliqnorm.Caption = "Al. amm.to nor. app."
        Me.me_aliqnorm.Enabled = True
        Me.me_aliqnorm.FieldName = "me_aliqnorm"
        Me.me_aliqnorm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_aliqnorm.Name = "me_aliqnorm"
        Me.me_aliqnorm.NTSRepositoryComboBox = Nothing
        Me.me_aliqnorm.NTSRepositoryItemCheck = Nothing
        Me.me_aliqnorm.NTSRepositoryItemMemo = Nothing
        Me.me_aliqnorm.NTSRepositoryItemText = Nothing
        Me.me_aliqnorm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_aliqnorm.OptionsFilter.AllowFilter = False
        Me.me_aliqnorm.Visible = True
        Me.me_aliqnorm.VisibleIndex = 29
        '
        'me_ridinfmin
        '
        Me.me_ridinfmin.AppearanceCell.Options.UseBackColor = True
        Me.me_ridinfmin.AppearanceCell.Options.UseTextOptions = True
        Me.me_ridinfmin.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_ridinfmin.Caption = "Amm.to rid. inf al min."
        Me.me_ridinfmin.Enabled = True
        Me.me_ridinfmin.FieldName = "me_ridinfmin"
        Me.me_ridinfmin.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_ridinfmin.Name = "me_ridinfmin"
        Me.me_ridinfmin.NTSRepositoryComboBox = Nothing
        Me.me_ridinfmin.NTSRepositoryItemCheck = Nothing
        Me.me_ridinfmin.NTSRepositoryItemMemo = Nothing
        Me.me_ridinfmin.NTSRepositoryItemText = Nothing
        Me.me_ridinfmin.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_ridinfmin.OptionsFilter.AllowFilter = False
        Me.me_ridinfmin.Visible = True
        Me.me_ridinfmin.VisibleIndex = 30
        '
        'me_civtipoamm
        '
        Me.me_civtipoamm.AppearanceCell.Options.UseBackColor = True
        Me.me_civtipoamm.AppearanceCell.Options.UseTextOptions = True
        Me.me_civtipoamm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civtipoamm.Caption = "Tipo.amm.to C"
        Me.me_civtipoamm.Enabled = True
        Me.me_civtipoamm.FieldName = "me_civtipoamm"
        Me.me_civtipoamm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civtipoamm.Name = "me_civtipoamm"
        Me.me_civtipoamm.NTSRepositoryComboBox = Nothing
        Me.me_civtipoamm.NTSRepositoryItemCheck = Nothing
        Me.me_civtipoamm.NTSRepositoryItemMemo = Nothing
        Me.me_civtipoamm.NTSRepositoryItemText = Nothing
        Me.me_civtipoamm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civtipoamm.OptionsFilter.AllowFilter = False
        Me.me_civtipoamm.Visible = True
        Me.me_civtipoamm.VisibleIndex = 31
        '
        'me_civaliq
        '
        Me.me_civaliq.AppearanceCell.Options.UseBackColor = True
        Me.me_civaliq.AppearanceCell.Options.UseTextOptions = True
        Me.me_civaliq.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civaliq.Caption = "Aliq.Civ."
        Me.me_civaliq.Enabled = True
        Me.me_civaliq.FieldName = "me_civaliq"
        Me.me_civaliq.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civaliq.Name = "me_civaliq"
        Me.me_civaliq.NTSRepositoryComboBox = Nothing
        Me.me_civaliq.NTSRepositoryItemCheck = Nothing
        Me.me_civaliq.NTSRepositoryItemMemo = Nothing
        Me.me_civaliq.NTSRepositoryItemText = Nothing
        Me.me_civaliq.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civaliq.OptionsFilter.AllowFilter = False
        Me.me_civaliq.Visible = True
        Me.me_civaliq.VisibleIndex = 32
        '
        'me_civaliqant
        '
        Me.me_civaliqant.AppearanceCell.Options.UseBackColor = True
        Me.me_civaliqant.AppearanceCell.Options.UseTextOptions = True
        Me.me_civaliqant.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civaliqant.Caption = "Aliq.Ant.Civ."
        Me.me_civaliqant.Enabled = True
        Me.me_civaliqant.FieldName = "me_civaliqant"
        Me.me_civaliqant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civaliqant.Name = "me_civaliqant"
        Me.me_civaliqant.NTSRepositoryComboBox = Nothing
        Me.me_civaliqant.NTSRepositoryItemCheck = Nothing
        Me.me_civaliqant.NTSRepositoryItemMemo = Nothing
        Me.me_civaliqant.NTSRepositoryItemText = Nothing
        Me.me_civaliqant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civaliqant.OptionsFilter.AllowFilter = False
        Me.me_civaliqant.Visible = True
        Me.me_civaliqant.VisibleIndex = 33
        '
        'me_civfoamm
        '
        Me.me_civfoamm.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamm.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamm.Caption = "F. amm.to C"
        Me.me_civfoamm.Enabled = True
        Me.me_civfoamm.FieldName = "me_civfoamm"
        Me.me_civfoamm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamm.Name = "me_civfoamm"
        Me.me_civfoamm.NTSRepositoryComboBox = Nothing
        Me.me_civfoamm.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamm.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamm.NTSRepositoryItemText = Nothing
        Me.me_civfoamm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamm.OptionsFilter.AllowFilter = False
        Me.me_civfoamm.Visible = True
        Me.me_civfoamm.VisibleIndex = 34
        '
        'me_civfoamant
        '
        Me.me_civfoamant.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamant.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamant.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamant.Caption = "F. amm.to ant. C"
        Me.me_civfoamant.Enabled = True
        Me.me_civfoamant.FieldName = "me_civfoamant"
        Me.me_civfoamant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamant.Name = "me_civfoamant"
        Me.me_civfoamant.NTSRepositoryComboBox = Nothing
        Me.me_civfoamant.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamant.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamant.NTSRepositoryItemText = Nothing
        Me.me_civfoamant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamant.OptionsFilter.AllowFilter = False
        Me.me_civfoamant.Visible = True
        Me.me_civfoamant.VisibleIndex = 35
        '
        'me_civfoamac
        '
        Me.me_civfoamac.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamac.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamac.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamac.Caption = "F. amm.to acc. C"
        Me.me_civfoamac.Enabled = True
        Me.me_civfoamac.FieldName = "me_civfoamac"
        Me.me_civfoamac.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamac.Name = "me_civfoamac"
        Me.me_civfoamac.NTSRepositoryComboBox = Nothing
        Me.me_civfoamac.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamac.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamac.NTSRepositoryItemText = Nothing
        Me.me_civfoamac.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamac.OptionsFilter.AllowFilter = False
        Me.me_civfoamac.Visible = True
        Me.me_civfoamac.VisibleIndex = 36
        '
        'me_civfoamim
        '
        Me.me_civfoamim.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamim.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamim.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamim.Caption = "F. amm.to inf. min. C"
        Me.me_civfoamim.Enabled = True
        Me.me_civfoamim.FieldName = "me_civfoamim"
        Me.me_civfoamim.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamim.Name = "me_civfoamim"
        Me.me_civfoamim.NTSRepositoryComboBox = Nothing
        Me.me_civfoamim.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamim.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamim.NTSRepositoryItemText = Nothing
        Me.me_civfoamim.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamim.OptionsFilter.AllowFilter = False
        Me.me_civfoamim.Visible = True
        Me.me_civfoamim.VisibleIndex = 37
        '
        'me_civfoamma
        '
        Me.me_civfoamma.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamma.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamma.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamma.Caption = "F. amm.to a mannaia C"
        Me.me_civfoamma.Enabled = True
        Me.me_civfoamma.FieldName = "me_civfoamma"
        Me.me_civfoamma.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamma.Name = "me_civfoamma"
        Me.me_civfoamma.NTSRepositoryComboBox = Nothing
        Me.me_civfoamma.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamma.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamma.NTSRepositoryItemText = Nothing
        Me.me_civfoamma.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamma.OptionsFilter.AllowFilter = False
        Me.me_civfoamma.Visible = True
        Me.me_civfoamma.VisibleIndex = 38
        '
        'me_civfoamspe
        '
        Me.me_civfoamspe.AppearanceCell.Options.UseBackColor = True
        Me.me_civfoamspe.AppearanceCell.Options.UseTextOptions = True
        Me.me_civfoamspe.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_civfoamspe.Caption = "F. amm.to spesabile C"
        Me.me_civfoamspe.Enabled = True
        Me.me_civfoamspe.FieldName = "me_civfoamspe"
        Me.me_civfoamspe.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_civfoamspe.Name = "me_civfoamspe"
        Me.me_civfoamspe.NTSRepositoryComboBox = Nothing
        Me.me_civfoamspe.NTSRepositoryItemCheck = Nothing
        Me.me_civfoamspe.NTSRepositoryItemMemo = Nothing
        Me.me_civfoamspe.NTSRepositoryItemText = Nothing
        Me.me_civfoamspe.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_civfoamspe.OptionsFilter.AllowFilter = False
        Me.me_civfoamspe.Visible = True
        Me.me_civfoamspe.VisibleIndex = 39
        '
        'me_riga
        '
        Me.me_riga.AppearanceCell.Options.UseBackColor = True
        Me.me_riga.AppearanceCell.Options.UseTextOptions = True
        Me.me_riga.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_riga.Caption = "Riga"
        Me.me_riga.Enabled = False
        Me.me_riga.FieldName = "me_riga"
        Me.me_riga.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_riga.Name = "me_riga"
        Me.me_riga.NTSRepositoryComboBox = Nothing
        Me.me_riga.NTSRepositoryItemCheck = Nothing
        Me.me_riga.NTSRepositoryItemMemo = Nothing
        Me.me_riga.NTSRepositoryItemText = Nothing
        Me.me_riga.OptionsColumn.AllowEdit = False
        Me.me_riga.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_riga.OptionsColumn.ReadOnly = True
        Me.me_riga.OptionsFilter.AllowFilter = False
        Me.me_riga.Visible = True
        Me.me_riga.VisibleIndex = 40
        '
        'me_datreg
        '
        Me.me_datreg.AppearanceCell.Options.UseBackColor = True
        Me.me_datreg.AppearanceCell.Options.UseTextOptions = True
        Me.me_datreg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.me_datreg.Caption = "Data reg."
        Me.me_datreg.Enabled = True
        Me.me_datreg.FieldName = "me_datreg"
        Me.me_datreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.me_datreg.Name = "me_datreg"
        Me.me_datreg.NTSRepositoryComboBox = Nothing
        Me.me_datreg.NTSRepositoryItemCheck = Nothing
        Me.me_datreg.NTSRepositoryItemMemo = Nothing
        Me.me_datreg.NTSRepositoryItemText = Nothing
        Me.me_datreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.me_datreg.OptionsFilter.AllowFilter = False
        Me.me_datreg.Visible = True
        Me.me_datreg.VisibleIndex = 41
        '
        'FRMCGCEMO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(635, 429)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnBottom)
        Me.Controls.Add(Me.pnTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinimizeBox = False
        Me.Name = "FRMCGCEMO"
        Me.NTSLastControlFocussed = Me.grCemo
        Me.Text = "MOVIMENTI CESPITI"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        CType(Me.pnCausale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCausale.ResumeLayout(False)
        Me.pnCausale.PerformLayout()
        CType(Me.edTotimpCg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCausale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmEstremireg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmEstremireg.ResumeLayout(False)
        Me.fmEstremireg.PerformLayout()
        CType(Me.edRigaregpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNumregpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatregpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBottom.ResumeLayout(False)
        Me.pnBottom.PerformLayout()
        CType(Me.edAnndoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAlfprot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAlfdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNumpro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNumdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grCemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvCemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
