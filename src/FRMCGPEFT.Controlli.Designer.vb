Partial Class FRMCGPEFT
    Inherits SytaVan.FRM__CHIL

    Public Overridable Sub InitializeComponent()
        Me.lbContoLabel = New SytaVan.NTSLabel
        Me.lbConto = New SytaVan.NTSLabel
        Me.lbDesconto = New SytaVan.NTSLabel
        Me.lb7tipoLabel = New SytaVan.NTSLabel
        Me.cb7tipo = New SytaVan.NTSComboBox
        Me.lbProgrLabel = New SytaVan.NTSLabel
        Me.lbProgr = New SytaVan.NTSLabel
        Me.lbCodtpcoLabel = New SytaVan.NTSLabel
        Me.edCodtpco = New SytaVan.NTSTextBoxNum
        Me.lbDescodtpco = New SytaVan.NTSLabel
        Me.lbPartitaLabel = New SytaVan.NTSLabel
        Me.lbNumpar = New SytaVan.NTSLabel
        Me.lbAlfpar = New SytaVan.NTSLabel
        Me.lbAnnparLabel = New SytaVan.NTSLabel
        Me.lbAnnpar = New SytaVan.NTSLabel
        Me.lbFatturaLabel = New SytaVan.NTSLabel
        Me.lbNumdoc = New SytaVan.NTSLabel
        Me.lbAlfdoc = New SytaVan.NTSLabel
        Me.lbDatdocLabel = New SytaVan.NTSLabel
        Me.lbDatdoc = New SytaVan.NTSLabel
        Me.lb7annocLabel = New SytaVan.NTSLabel
        Me.ed7annoc = New SytaVan.NTSTextBoxNum
        Me.lb7cdtriLabel = New SytaVan.NTSLabel
        Me.ed7cdtri = New SytaVan.NTSTextBoxStr
        Me.lb7Cdtri = New SytaVan.NTSLabel
        Me.tsPeft = New SytaVan.NTSTabControl
        Me.NtsTabPage1 = New SytaVan.NTSTabPage
        Me.pnCalcolo = New SytaVan.NTSPanel
        Me.pnDatiFattura = New SytaVan.NTSPanel
        Me.fmRegcg = New SytaVan.NTSGroupBox
        Me.edNumregpn = New SytaVan.NTSTextBoxNum
        Me.edDatregpn = New SytaVan.NTSTextBoxData
        Me.lbTotdoc = New SytaVan.NTSLabel
        Me.lbPrritenutper = New SytaVan.NTSLabel
        Me.lbPrritenutdit = New SytaVan.NTSLabel
        Me.lbAltriprev = New SytaVan.NTSLabel
        Me.edTotdoc = New SytaVan.NTSTextBoxNum
        Me.edPrritenutper = New SytaVan.NTSTextBoxNum
        Me.edPrritenutdit = New SytaVan.NTSTextBoxNum
        Me.edAltriprev = New SytaVan.NTSTextBoxNum
        Me.edRitenut = New SytaVan.NTSTextBoxNum
        Me.ed7quopro = New SytaVan.NTSTextBoxNum
        Me.edNettoimp = New SytaVan.NTSTextBoxNum
        Me.edCompens = New SytaVan.NTSTextBoxNum
        Me.ed7totfat = New SytaVan.NTSTextBoxNum
        Me.lbRitenut = New SytaVan.NTSLabel
        Me.lb7quopro = New SytaVan.NTSLabel
        Me.lbNettoimp = New SytaVan.NTSLabel
        Me.lbCompens = New SytaVan.NTSLabel
        Me.ed7noncon = New SytaVan.NTSTextBoxNum
        Me.lb7noncon = New SytaVan.NTSLabel
        Me.lbNonsoggiva = New SytaVan.NTSLabel
        Me.lbNonsogg = New SytaVan.NTSLabel
        Me.edNonsoggiva = New SytaVan.NTSTextBoxNum
        Me.edNonsogg = New SytaVan.NTSTextBoxNum
        Me.lbIva = New SytaVan.NTSLabel
        Me.lb7totfat = New SytaVan.NTSLabel
        Me.edIva = New SytaVan.NTSTextBoxNum
        Me.pnPercentuali = New SytaVan.NTSPanel
        Me.lbPercomp = New SytaVan.NTSLabel
        Me.edPercomp = New SytaVan.NTSTextBoxNum
        Me.edPerrite = New SytaVan.NTSTextBoxNum
        Me.edPrpercomp = New SytaVan.NTSTextBoxNum
        Me.ed7alicom = New SytaVan.NTSTextBoxNum
        Me.edPrperritedit = New SytaVan.NTSTextBoxNum
        Me.edPrperriteper = New SytaVan.NTSTextBoxNum
        Me.lbPerrite = New SytaVan.NTSLabel
        Me.lbPrpercomp = New SytaVan.NTSLabel
        Me.lb7alicom = New SytaVan.NTSLabel
        Me.lbPrperritedit = New SytaVan.NTSLabel
        Me.lbPrperriteper = New SytaVan.NTSLabel
        Me.NtsTabPage2 = New SytaVan.NTSTabPage
        Me.pnAltrimporti = New SytaVan.NTSPanel
        Me.pnAltrimportiDx = New SytaVan.NTSPanel
        Me.fmGla = New SytaVan.NTSGroupBox
        Me.ed7alipre = New SytaVan.NTSTextBoxNum
        Me.ed7imppre = New SytaVan.NTSTextBoxNum
        Me.ed7finatt = New SytaVan.NTSTextBoxData
        Me.ed7inatt = New SytaVan.NTSTextBoxData
        Me.lb7alipreLabel = New SytaVan.NTSLabel
        Me.lb7imppreLabel = New SytaVan.NTSLabel
        Me.lb7finattLabel = New SytaVan.NTSLabel
        Me.lb7inattLabel = New SytaVan.NTSLabel
        Me.cb7codass = New SytaVan.NTSComboBox
        Me.lb7codassLabel = New SytaVan.NTSLabel
        Me.fmNotule = New SytaVan.NTSGroupBox
        Me.ed7numnot = New SytaVan.NTSTextBoxNum
        Me.ed7alfnot = New SytaVan.NTSTextBoxStr
        Me.ed7datnot = New SytaVan.NTSTextBoxData
        Me.lb7datnotLabel = New SytaVan.NTSLabel
        Me.lbNotulaLabel = New SytaVan.NTSLabel
        Me.ckRicfatt = New SytaVan.NTSCheckBox
        Me.ckAvvparc = New SytaVan.NTSCheckBox
        Me.pnAltrimportiSx = New SytaVan.NTSPanel
        Me.ed7ritpre = New SytaVan.NTSTextBoxNum
        Me.lb7ritpreLabel = New SytaVan.NTSLabel
        Me.lb7impoprLabel = New SytaVan.NTSLabel
        Me.ed7impopr = New SytaVan.NTSTextBoxNum
        Me.ed7regsos = New SytaVan.NTSTextBoxNum
        Me.ed7ritsos = New SytaVan.NTSTextBoxNum
        Me.lb7regsosLabel = New SytaVan.NTSLabel
        Me.lb7regtraLabel = New SytaVan.NTSLabel
        Me.lb7altsomLabel = New SytaVan.NTSLabel
        Me.ed7regtra = New SytaVan.NTSTextBoxNum
        Me.ed7altsom = New SytaVan.NTSTextBoxNum
        Me.lb7impenpLabel = New SytaVan.NTSLabel
        Me.lb7ritsosLabel = New SytaVan.NTSLabel
        Me.ed7impenp = New SytaVan.NTSTextBoxNum
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdIncassi = New SytaVan.NTSButton
        Me.lbPagamentoLabel = New SytaVan.NTSLabel
        Me.fmPagamento = New SytaVan.NTSGroupBox
        Me.edRitpreperpag = New SytaVan.NTSTextBoxNum
        Me.edRitpreperpagLabel = New SytaVan.NTSLabel
        Me.edRitpreditpag = New SytaVan.NTSTextBoxNum
        Me.edRitpreditpagLabel = New SytaVan.NTSLabel
        Me.edImppag = New SytaVan.NTSTextBoxNum
        Me.edImppagLabel = New SytaVan.NTSLabel
        Me.edRitpag = New SytaVan.NTSTextBoxNum
        Me.edRitpagLabel = New SytaVan.NTSLabel
        Me.edDatPag = New SytaVan.NTSTextBoxData
        Me.lbDatPagLabel = New SytaVan.NTSLabel
        Me.cmdRicalcola = New SytaVan.NTSButton
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb7tipo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCodtpco.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7annoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7cdtri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsPeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsPeft.SuspendLayout()
        Me.NtsTabPage1.SuspendLayout()
        CType(Me.pnCalcolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalcolo.SuspendLayout()
        CType(Me.pnDatiFattura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDatiFattura.SuspendLayout()
        CType(Me.fmRegcg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRegcg.SuspendLayout()
        CType(Me.edNumregpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatregpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPrritenutper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPrritenutdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAltriprev.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRitenut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7quopro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNettoimp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCompens.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7totfat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7noncon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNonsoggiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNonsogg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnPercentuali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPercentuali.SuspendLayout()
        CType(Me.edPercomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPerrite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPrpercomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7alicom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPrperritedit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPrperriteper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage2.SuspendLayout()
        CType(Me.pnAltrimporti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAltrimporti.SuspendLayout()
        CType(Me.pnAltrimportiDx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAltrimportiDx.SuspendLayout()
        CType(Me.fmGla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmGla.SuspendLayout()
        CType(Me.ed7alipre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7imppre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7finatt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7inatt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb7codass.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmNotule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmNotule.SuspendLayout()
        CType(Me.ed7numnot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7alfnot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7datnot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckRicfatt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAvvparc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnAltrimportiSx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAltrimportiSx.SuspendLayout()
        CType(Me.ed7ritpre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7impopr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7regsos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7ritsos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7regtra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7altsom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ed7impenp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmPagamento.SuspendLayout()
        CType(Me.edRitpreperpag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRitpreditpag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edImppag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRitpag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatPag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        Me.lbContoLabel.AutoSize = True
        Me.lbContoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbContoLabel.Location = New System.Drawing.Point(3, 10)
        Me.lbContoLabel.Name = "lbContoLabel"
        Me.lbContoLabel.NTSDbField = ""
        Me.lbContoLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbContoLabel.TabIndex = 1
        Me.lbContoLabel.Text = "Cod. percipiente"
        Me.lbContoLabel.Tooltip = ""
        Me.lbContoLabel.UseMnemonic = False
        Me.lbConto.BackColor = System.Drawing.Color.Transparent
        Me.lbConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbConto.Location = New System.Drawing.Point(95, 9)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.Size = New System.Drawing.Size(75, 20)
        Me.lbConto.TabIndex = 4
        Me.lbConto.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbConto.Tooltip = ""
        Me.lbConto.UseMnemonic = False
        Me.lbDesconto.BackColor = System.Drawing.Color.Transparent
        Me.lbDesconto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesconto.Location = New System.Drawing.Point(176, 10)
        Me.lbDesconto.Name = "lbDesconto"
        Me.lbDesconto.NTSDbField = ""
        Me.lbDesconto.Size = New System.Drawing.Size(261, 20)
        Me.lbDesconto.TabIndex = 5
        Me.lbDesconto.Tooltip = ""
        Me.lbDesconto.UseMnemonic = False
        Me.lb7tipoLabel.AutoSize = True
        Me.lb7tipoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7tipoLabel.Location = New System.Drawing.Point(454, 10)
        Me.lb7tipoLabel.Name = "lb7tipoLabel"
        Me.lb7tipoLabel.NTSDbField = ""
        Me.lb7tipoLabel.Size = New System.Drawing.Size(27, 13)
        Me.lb7tipoLabel.TabIndex = 6
        Me.lb7tipoLabel.Text = "Tipo"
        Me.lb7tipoLabel.Tooltip = ""
        Me.lb7tipoLabel.UseMnemonic = False
        Me.cb7tipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cb7tipo.DataSource = Nothing
        Me.cb7tipo.DisplayMember = ""
        Me.cb7tipo.Location = New System.Drawing.Point(497, 10)
        Me.cb7tipo.Name = "cb7tipo"
        Me.cb7tipo.NTSDbField = ""
        Me.cb7tipo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cb7tipo.Properties.Appearance.Options.UseBackColor = True
        Me.cb7tipo.Properties.AutoHeight = False
        Me.cb7tipo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cb7tipo.Properties.DropDownRows = 30
        Me.cb7tipo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cb7tipo.SelectedValue = ""
        Me.cb7tipo.Size = New System.Drawing.Size(136, 20)
        Me.cb7tipo.TabIndex = 7
        Me.cb7tipo.ValueMember = ""
        Me.lbProgrLabel.AutoSize = True
        Me.lbProgrLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbProgrLabel.Location = New System.Drawing.Point(639, 13)
        Me.lbProgrLabel.Name = "lbProgrLabel"
        Me.lbProgrLabel.NTSDbField = ""
        Me.lbProgrLabel.Size = New System.Drawing.Size(63, 13)
        Me.lbProgrLabel.TabIndex = 8
        Me.lbProgrLabel.Text = "Progressivo"
        Me.lbProgrLabel.Tooltip = ""
        Me.lbProgrLabel.UseMnemonic = False
        Me.lbProgr.BackColor = System.Drawing.Color.Transparent
        Me.lbProgr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbProgr.Location = New System.Drawing.Point(708, 10)
        Me.lbProgr.Name = "lbProgr"
        Me.lbProgr.NTSDbField = ""
        Me.lbProgr.Size = New System.Drawing.Size(75, 20)
        Me.lbProgr.TabIndex = 9
        Me.lbProgr.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbProgr.Tooltip = ""
        Me.lbProgr.UseMnemonic = False
        Me.lbCodtpcoLabel.AutoSize = True
        Me.lbCodtpcoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbCodtpcoLabel.Location = New System.Drawing.Point(3, 35)
        Me.lbCodtpcoLabel.Name = "lbCodtpcoLabel"
        Me.lbCodtpcoLabel.NTSDbField = ""
        Me.lbCodtpcoLabel.Size = New System.Drawing.Size(69, 13)
        Me.lbCodtpcoLabel.TabIndex = 10
        Me.lbCodtpcoLabel.Text = "Cod. causale"
        Me.lbCodtpcoLabel.Tooltip = ""
        Me.lbCodtpcoLabel.UseMnemonic = False
        Me.edCodtpco.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCodtpco.Location = New System.Drawing.Point(95, 32)
        Me.edCodtpco.Name = "edCodtpco"
        Me.edCodtpco.NTSDbField = ""
        Me.edCodtpco.NTSFormat = "0"
        Me.edCodtpco.NTSForzaVisZoom = False
        Me.edCodtpco.NTSOldValue = ""
        Me.edCodtpco.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCodtpco.Properties.Appearance.Options.UseBackColor = True
        Me.edCodtpco.Properties.Appearance.Options.UseTextOptions = True
        Me.edCodtpco.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCodtpco.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCodtpco.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCodtpco.Properties.AutoHeight = False
        Me.edCodtpco.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edCodtpco.Properties.MaxLength = 65536
        Me.edCodtpco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCodtpco.Size = New System.Drawing.Size(75, 20)
        Me.edCodtpco.TabIndex = 11
        Me.lbDescodtpco.BackColor = System.Drawing.Color.Transparent
        Me.lbDescodtpco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDescodtpco.Location = New System.Drawing.Point(176, 32)
        Me.lbDescodtpco.Name = "lbDescodtpco"
        Me.lbDescodtpco.NTSDbField = ""
        Me.lbDescodtpco.Size = New System.Drawing.Size(261, 20)
        Me.lbDescodtpco.TabIndex = 12
        Me.lbDescodtpco.Tooltip = ""
        Me.lbDescodtpco.UseMnemonic = False
        Me.lbPartitaLabel.AutoSize = True
        Me.lbPartitaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbPartitaLabel.Location = New System.Drawing.Point(454, 35)
        Me.lbPartitaLabel.Name = "lbPartitaLabel"
        Me.lbPartitaLabel.NTSDbField = ""
        Me.lbPartitaLabel.Size = New System.Drawing.Size(81, 13)
        Me.lbPartitaLabel.TabIndex = 13
        Me.lbPartitaLabel.Text = "N°/serie partita"
        Me.lbPartitaLabel.Tooltip = ""
        Me.lbPartitaLabel.UseMnemonic = False
        Me.lbNumpar.BackColor = System.Drawing.Color.Transparent
        Me.lbNumpar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbNumpar.Location = New System.Drawing.Point(541, 32)
        Me.lbNumpar.Name = "lbNumpar"
        Me.lbNumpar.NTSDbField = ""
        Me.lbNumpar.Size = New System.Drawing.Size(71, 20)
        Me.lbNumpar.TabIndex = 14
        Me.lbNumpar.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbNumpar.Tooltip = ""
        Me.lbNumpar.UseMnemonic = False
        Me.lbAlfpar.BackColor = System.Drawing.Color.Transparent
        Me.lbAlfpar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbAlfpar.Location = New System.Drawing.Point(618, 32)
        Me.lbAlfpar.Name = "lbAlfpar"
        Me.lbAlfpar.NTSDbField = ""
        Me.lbAlfpar.Size = New System.Drawing.Size(15, 20)
        Me.lbAlfpar.TabIndex = 15
        Me.lbAlfpar.Tooltip = ""
        Me.lbAlfpar.UseMnemonic = False
        Me.lbAnnparLabel.AutoSize = True
        Me.lbAnnparLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbAnnparLabel.Location = New System.Drawing.Point(639, 35)
        Me.lbAnnparLabel.Name = "lbAnnparLabel"
        Me.lbAnnparLabel.NTSDbField = ""
        Me.lbAnnparLabel.Size = New System.Drawing.Size(32, 13)
        Me.lbAnnparLabel.TabIndex = 16
        Me.lbAnnparLabel.Text = "Anno"
        Me.lbAnnparLabel.Tooltip = ""
        Me.lbAnnparLabel.UseMnemonic = False
        Me.lbAnnpar.BackColor = System.Drawing.Color.Transparent
        Me.lbAnnpar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbAnnpar.Location = New System.Drawing.Point(708, 32)
        Me.lbAnnpar.Name = "lbAnnpar"
        Me.lbAnnpar.NTSDbField = ""
        Me.lbAnnpar.Size = New System.Drawing.Size(75, 20)
        Me.lbAnnpar.TabIndex = 17
        Me.lbAnnpar.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbAnnpar.Tooltip = ""
        Me.lbAnnpar.UseMnemonic = False
        Me.lbFatturaLabel.AutoSize = True
        Me.lbFatturaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbFatturaLabel.Location = New System.Drawing.Point(3, 56)
        Me.lbFatturaLabel.Name = "lbFatturaLabel"
        Me.lbFatturaLabel.NTSDbField = ""
        Me.lbFatturaLabel.Size = New System.Drawing.Size(83, 13)
        Me.lbFatturaLabel.TabIndex = 18
        Me.lbFatturaLabel.Text = "N°/serie fattura"
        Me.lbFatturaLabel.Tooltip = ""
        Me.lbFatturaLabel.UseMnemonic = False
        Me.lbNumdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbNumdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbNumdoc.Location = New System.Drawing.Point(95, 55)
        Me.lbNumdoc.Name = "lbNumdoc"
        Me.lbNumdoc.NTSDbField = ""
        Me.lbNumdoc.Size = New System.Drawing.Size(75, 20)
        Me.lbNumdoc.TabIndex = 19
        Me.lbNumdoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbNumdoc.Tooltip = ""
        Me.lbNumdoc.UseMnemonic = False
        Me.lbAlfdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbAlfdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbAlfdoc.Location = New System.Drawing.Point(176, 56)
        Me.lbAlfdoc.Name = "lbAlfdoc"
        Me.lbAlfdoc.NTSDbField = ""
        Me.lbAlfdoc.Size = New System.Drawing.Size(15, 20)
        Me.lbAlfdoc.TabIndex = 20
        Me.lbAlfdoc.Tooltip = ""
        Me.lbAlfdoc.UseMnemonic = False
        Me.lbDatdocLabel.AutoSize = True
        Me.lbDatdocLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDatdocLabel.Location = New System.Drawing.Point(206, 57)
        Me.lbDatdocLabel.Name = "lbDatdocLabel"
        Me.lbDatdocLabel.NTSDbField = ""
        Me.lbDatdocLabel.Size = New System.Drawing.Size(30, 13)
        Me.lbDatdocLabel.TabIndex = 21
        Me.lbDatdocLabel.Text = "Data"
        Me.lbDatdocLabel.Tooltip = ""
        Me.lbDatdocLabel.UseMnemonic = False
        Me.lbDatdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbDatdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDatdoc.Location = New System.Drawing.Point(242, 55)
        Me.lbDatdoc.Name = "lbDatdoc"
        Me.lbDatdoc.NTSDbField = ""
        Me.lbDatdoc.Size = New System.Drawing.Size(87, 20)
        Me.lbDatdoc.TabIndex = 22
        Me.lbDatdoc.Tooltip = ""
        Me.lbDatdoc.UseMnemonic = False
        Me.lb7annocLabel.AutoSize = True
        Me.lb7annocLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7annocLabel.Location = New System.Drawing.Point(344, 57)
        Me.lb7annocLabel.Name = "lb7annocLabel"
        Me.lb7annocLabel.NTSDbField = ""
        Me.lb7annocLabel.Size = New System.Drawing.Size(32, 13)
        Me.lb7annocLabel.TabIndex = 23
        Me.lb7annocLabel.Text = "Anno"
        Me.lb7annocLabel.Tooltip = ""
        Me.lb7annocLabel.UseMnemonic = False
        Me.ed7annoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7annoc.Location = New System.Drawing.Point(382, 55)
        Me.ed7annoc.Name = "ed7annoc"
        Me.ed7annoc.NTSDbField = ""
        Me.ed7annoc.NTSFormat = "0"
        Me.ed7annoc.NTSForzaVisZoom = False
        Me.ed7annoc.NTSOldValue = ""
        Me.ed7annoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7annoc.Properties.Appearance.Options.UseBackColor = True
        Me.ed7annoc.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7annoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7annoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7annoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7annoc.Properties.AutoHeight = False
        Me.ed7annoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7annoc.Properties.MaxLength = 65536
        Me.ed7annoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7annoc.Size = New System.Drawing.Size(55, 20)
        Me.ed7annoc.TabIndex = 24
        Me.lb7cdtriLabel.AutoSize = True
        Me.lb7cdtriLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7cdtriLabel.Location = New System.Drawing.Point(454, 58)
        Me.lb7cdtriLabel.Name = "lb7cdtriLabel"
        Me.lb7cdtriLabel.NTSDbField = ""
        Me.lb7cdtriLabel.Size = New System.Drawing.Size(65, 13)
        Me.lb7cdtriLabel.TabIndex = 25
        Me.lb7cdtriLabel.Text = "Cod. tributo"
        Me.lb7cdtriLabel.Tooltip = ""
        Me.lb7cdtriLabel.UseMnemonic = False
        Me.ed7cdtri.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7cdtri.Location = New System.Drawing.Point(541, 56)
        Me.ed7cdtri.Name = "ed7cdtri"
        Me.ed7cdtri.NTSDbField = ""
        Me.ed7cdtri.NTSForzaVisZoom = False
        Me.ed7cdtri.NTSOldValue = ""
        Me.ed7cdtri.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7cdtri.Properties.Appearance.Options.UseBackColor = True
        Me.ed7cdtri.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7cdtri.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7cdtri.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7cdtri.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7cdtri.Properties.AutoHeight = False
        Me.ed7cdtri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7cdtri.Properties.MaxLength = 65536
        Me.ed7cdtri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7cdtri.Size = New System.Drawing.Size(71, 20)
        Me.ed7cdtri.TabIndex = 26
        Me.lb7Cdtri.BackColor = System.Drawing.Color.Transparent
        Me.lb7Cdtri.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb7Cdtri.Location = New System.Drawing.Point(618, 56)
        Me.lb7Cdtri.Name = "lb7Cdtri"
        Me.lb7Cdtri.NTSDbField = ""
        Me.lb7Cdtri.Size = New System.Drawing.Size(165, 20)
        Me.lb7Cdtri.TabIndex = 27
        Me.lb7Cdtri.Tooltip = ""
        Me.lb7Cdtri.UseMnemonic = False
        Me.tsPeft.Location = New System.Drawing.Point(2, 84)
        Me.tsPeft.Name = "tsPeft"
        Me.tsPeft.SelectedTabPage = Me.NtsTabPage1
        Me.tsPeft.Size = New System.Drawing.Size(780, 288)
        Me.tsPeft.TabIndex = 28
        Me.tsPeft.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.NtsTabPage1, Me.NtsTabPage2})
        Me.tsPeft.Text = "Importi"
        Me.NtsTabPage1.AllowDrop = True
        Me.NtsTabPage1.Controls.Add(Me.pnCalcolo)
        Me.NtsTabPage1.Enable = True
        Me.NtsTabPage1.Name = "NtsTabPage1"
        Me.NtsTabPage1.Size = New System.Drawing.Size(771, 258)
        Me.NtsTabPage1.Text = "&1 - Calcolo"
        Me.pnCalcolo.AllowDrop = True
        Me.pnCalcolo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCalcolo.Appearance.Options.UseBackColor = True
        Me.pnCalcolo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCalcolo.Controls.Add(Me.pnDatiFattura)
        Me.pnCalcolo.Controls.Add(Me.pnPercentuali)
        Me.pnCalcolo.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCalcolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCalcolo.Location = New System.Drawing.Point(0, 0)
        Me.pnCalcolo.Name = "pnCalcolo"
        Me.pnCalcolo.NTSActiveTrasparency = True
        Me.pnCalcolo.Size = New System.Drawing.Size(771, 258)
        Me.pnCalcolo.TabIndex = 0
        Me.pnCalcolo.Text = "NtsPanel1"
        Me.pnDatiFattura.AllowDrop = True
        Me.pnDatiFattura.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnDatiFattura.Appearance.Options.UseBackColor = True
        Me.pnDatiFattura.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnDatiFattura.Controls.Add(Me.fmRegcg)
        Me.pnDatiFattura.Controls.Add(Me.lbTotdoc)
        Me.pnDatiFattura.Controls.Add(Me.lbPrritenutper)
        Me.pnDatiFattura.Controls.Add(Me.lbPrritenutdit)
        Me.pnDatiFattura.Controls.Add(Me.lbAltriprev)
        Me.pnDatiFattura.Controls.Add(Me.edTotdoc)
        Me.pnDatiFattura.Controls.Add(Me.edPrritenutper)
        Me.pnDatiFattura.Controls.Add(Me.edPrritenutdit)
        Me.pnDatiFattura.Controls.Add(Me.edAltriprev)
        Me.pnDatiFattura.Controls.Add(Me.edRitenut)
        Me.pnDatiFattura.Controls.Add(Me.ed7quopro)
        Me.pnDatiFattura.Controls.Add(Me.edNettoimp)
        Me.pnDatiFattura.Controls.Add(Me.edCompens)
        Me.pnDatiFattura.Controls.Add(Me.ed7totfat)
        Me.pnDatiFattura.Controls.Add(Me.lbRitenut)
        Me.pnDatiFattura.Controls.Add(Me.lb7quopro)
        Me.pnDatiFattura.Controls.Add(Me.lbNettoimp)
        Me.pnDatiFattura.Controls.Add(Me.lbCompens)
        Me.pnDatiFattura.Controls.Add(Me.ed7noncon)
        Me.pnDatiFattura.Controls.Add(Me.lb7noncon)
        Me.pnDatiFattura.Controls.Add(Me.lbNonsoggiva)
        Me.pnDatiFattura.Controls.Add(Me.lbNonsogg)
        Me.pnDatiFattura.Controls.Add(Me.edNonsoggiva)
        Me.pnDatiFattura.Controls.Add(Me.edNonsogg)
        Me.pnDatiFattura.Controls.Add(Me.lbIva)
        Me.pnDatiFattura.Controls.Add(Me.lb7totfat)
        Me.pnDatiFattura.Controls.Add(Me.edIva)
        Me.pnDatiFattura.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnDatiFattura.Location = New System.Drawing.Point(197, 1)
        Me.pnDatiFattura.Name = "pnDatiFattura"
        Me.pnDatiFattura.NTSActiveTrasparency = True
        Me.pnDatiFattura.Size = New System.Drawing.Size(571, 255)
        Me.pnDatiFattura.TabIndex = 64
        Me.pnDatiFattura.Text = "NtsPanel2"
        Me.fmRegcg.AllowDrop = True
        Me.fmRegcg.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRegcg.Appearance.Options.UseBackColor = True
        Me.fmRegcg.Controls.Add(Me.edNumregpn)
        Me.fmRegcg.Controls.Add(Me.edDatregpn)
        Me.fmRegcg.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRegcg.Location = New System.Drawing.Point(370, 180)
        Me.fmRegcg.Name = "fmRegcg"
        Me.fmRegcg.Size = New System.Drawing.Size(196, 65)
        Me.fmRegcg.TabIndex = 64
        Me.fmRegcg.Text = "Estremi registrazione in CG"
        Me.edNumregpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumregpn.EditValue = "0"
        Me.edNumregpn.Enabled = False
        Me.edNumregpn.Location = New System.Drawing.Point(111, 34)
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
        Me.edNumregpn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumregpn.Properties.MaxLength = 65536
        Me.edNumregpn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumregpn.Size = New System.Drawing.Size(85, 20)
        Me.edNumregpn.TabIndex = 69
        Me.edDatregpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatregpn.EditValue = "09/07/2006"
        Me.edDatregpn.Enabled = False
        Me.edDatregpn.Location = New System.Drawing.Point(7, 34)
        Me.edDatregpn.Name = "edDatregpn"
        Me.edDatregpn.NTSDbField = ""
        Me.edDatregpn.NTSForzaVisZoom = False
        Me.edDatregpn.NTSOldValue = "09/07/2006"
        Me.edDatregpn.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatregpn.Properties.Appearance.Options.UseBackColor = True
        Me.edDatregpn.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatregpn.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatregpn.Properties.AutoHeight = False
        Me.edDatregpn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDatregpn.Properties.MaxLength = 65536
        Me.edDatregpn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatregpn.Size = New System.Drawing.Size(92, 20)
        Me.edDatregpn.TabIndex = 68
        Me.lbTotdoc.AutoSize = True
        Me.lbTotdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbTotdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTotdoc.Location = New System.Drawing.Point(3, 228)
        Me.lbTotdoc.Name = "lbTotdoc"
        Me.lbTotdoc.NTSDbField = ""
        Me.lbTotdoc.Size = New System.Drawing.Size(103, 13)
        Me.lbTotdoc.TabIndex = 62
        Me.lbTotdoc.Text = "Totale da pagare"
        Me.lbTotdoc.Tooltip = ""
        Me.lbTotdoc.UseMnemonic = False
        Me.lbPrritenutper.AutoSize = True
        Me.lbPrritenutper.BackColor = System.Drawing.Color.Transparent
        Me.lbPrritenutper.Location = New System.Drawing.Point(3, 205)
        Me.lbPrritenutper.Name = "lbPrritenutper"
        Me.lbPrritenutper.NTSDbField = ""
        Me.lbPrritenutper.Size = New System.Drawing.Size(141, 13)
        Me.lbPrritenutper.TabIndex = 61
        Me.lbPrritenutper.Text = "Ritenute prev.carico percip."
        Me.lbPrritenutper.Tooltip = ""
        Me.lbPrritenutper.UseMnemonic = False
        Me.lbPrritenutdit.AutoSize = True
        Me.lbPrritenutdit.BackColor = System.Drawing.Color.Transparent
        Me.lbPrritenutdit.Location = New System.Drawing.Point(3, 182)
        Me.lbPrritenutdit.Name = "lbPrritenutdit"
        Me.lbPrritenutdit.NTSDbField = ""
        Me.lbPrritenutdit.Size = New System.Drawing.Size(133, 13)
        Me.lbPrritenutdit.TabIndex = 60
        Me.lbPrritenutdit.Text = "Ritenute prev. carico ditta"
        Me.lbPrritenutdit.Tooltip = ""
        Me.lbPrritenutdit.UseMnemonic = False
        Me.lbAltriprev.AutoSize = True
        Me.lbAltriprev.BackColor = System.Drawing.Color.Transparent
        Me.lbAltriprev.Location = New System.Drawing.Point(3, 160)
        Me.lbAltriprev.Name = "lbAltriprev"
        Me.lbAltriprev.NTSDbField = ""
        Me.lbAltriprev.Size = New System.Drawing.Size(143, 13)
        Me.lbAltriprev.TabIndex = 59
        Me.lbAltriprev.Text = "Altri previdenziali (Enasarco)"
        Me.lbAltriprev.Tooltip = ""
        Me.lbAltriprev.UseMnemonic = False
        Me.edTotdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotdoc.Enabled = False
        Me.edTotdoc.Location = New System.Drawing.Point(166, 225)
        Me.edTotdoc.Name = "edTotdoc"
        Me.edTotdoc.NTSDbField = ""
        Me.edTotdoc.NTSFormat = "0"
        Me.edTotdoc.NTSForzaVisZoom = False
        Me.edTotdoc.NTSOldValue = ""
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
        Me.edTotdoc.Size = New System.Drawing.Size(112, 20)
        Me.edTotdoc.TabIndex = 58
        Me.edPrritenutper.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPrritenutper.Location = New System.Drawing.Point(166, 202)
        Me.edPrritenutper.Name = "edPrritenutper"
        Me.edPrritenutper.NTSDbField = ""
        Me.edPrritenutper.NTSFormat = "0"
        Me.edPrritenutper.NTSForzaVisZoom = False
        Me.edPrritenutper.NTSOldValue = ""
        Me.edPrritenutper.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPrritenutper.Properties.Appearance.Options.UseBackColor = True
        Me.edPrritenutper.Properties.Appearance.Options.UseTextOptions = True
        Me.edPrritenutper.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPrritenutper.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPrritenutper.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPrritenutper.Properties.AutoHeight = False
        Me.edPrritenutper.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPrritenutper.Properties.MaxLength = 65536
        Me.edPrritenutper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPrritenutper.Size = New System.Drawing.Size(112, 20)
        Me.edPrritenutper.TabIndex = 57
        Me.edPrritenutdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPrritenutdit.Location = New System.Drawing.Point(166, 179)
        Me.edPrritenutdit.Name = "edPrritenutdit"
        Me.edPrritenutdit.NTSDbField = ""
        Me.edPrritenutdit.NTSFormat = "0"
        Me.edPrritenutdit.NTSForzaVisZoom = False
        Me.edPrritenutdit.NTSOldValue = ""
        Me.edPrritenutdit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPrritenutdit.Properties.Appearance.Options.UseBackColor = True
        Me.edPrritenutdit.Properties.Appearance.Options.UseTextOptions = True
        Me.edPrritenutdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPrritenutdit.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPrritenutdit.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPrritenutdit.Properties.AutoHeight = False
        Me.edPrritenutdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPrritenutdit.Properties.MaxLength = 65536
        Me.edPrritenutdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPrritenutdit.Size = New System.Drawing.Size(112, 20)
        Me.edPrritenutdit.TabIndex = 56
        Me.edAltriprev.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAltriprev.Location = New System.Drawing.Point(166, 157)
        Me.edAltriprev.Name = "edAltriprev"
        Me.edAltriprev.NTSDbField = ""
        Me.edAltriprev.NTSFormat = "0"
        Me.edAltriprev.NTSForzaVisZoom = False
        Me.edAltriprev.NTSOldValue = ""
        Me.edAltriprev.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAltriprev.Properties.Appearance.Options.UseBackColor = True
        Me.edAltriprev.Properties.Appearance.Options.UseTextOptions = True
        Me.edAltriprev.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAltriprev.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAltriprev.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAltriprev.Properties.AutoHeight = False
        Me.edAltriprev.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAltriprev.Properties.MaxLength = 65536
        Me.edAltriprev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAltriprev.Size = New System.Drawing.Size(112, 20)
        Me.edAltriprev.TabIndex = 55
        Me.edRitenut.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRitenut.Location = New System.Drawing.Point(166, 134)
        Me.edRitenut.Name = "edRitenut"
        Me.edRitenut.NTSDbField = ""
        Me.edRitenut.NTSFormat = "0"
        Me.edRitenut.NTSForzaVisZoom = False
        Me.edRitenut.NTSOldValue = ""
        Me.edRitenut.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRitenut.Properties.Appearance.Options.UseBackColor = True
        Me.edRitenut.Properties.Appearance.Options.UseTextOptions = True
        Me.edRitenut.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRitenut.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRitenut.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRitenut.Properties.AutoHeight = False
        Me.edRitenut.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRitenut.Properties.MaxLength = 65536
        Me.edRitenut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRitenut.Size = New System.Drawing.Size(112, 20)
        Me.edRitenut.TabIndex = 54
        Me.ed7quopro.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7quopro.Location = New System.Drawing.Point(454, 90)
        Me.ed7quopro.Name = "ed7quopro"
        Me.ed7quopro.NTSDbField = ""
        Me.ed7quopro.NTSFormat = "0"
        Me.ed7quopro.NTSForzaVisZoom = False
        Me.ed7quopro.NTSOldValue = ""
        Me.ed7quopro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7quopro.Properties.Appearance.Options.UseBackColor = True
        Me.ed7quopro.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7quopro.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7quopro.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7quopro.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7quopro.Properties.AutoHeight = False
        Me.ed7quopro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7quopro.Properties.MaxLength = 65536
        Me.ed7quopro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7quopro.Size = New System.Drawing.Size(112, 20)
        Me.ed7quopro.TabIndex = 53
        Me.edNettoimp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNettoimp.Enabled = False
        Me.edNettoimp.Location = New System.Drawing.Point(166, 112)
        Me.edNettoimp.Name = "edNettoimp"
        Me.edNettoimp.NTSDbField = ""
        Me.edNettoimp.NTSFormat = "0"
        Me.edNettoimp.NTSForzaVisZoom = False
        Me.edNettoimp.NTSOldValue = ""
        Me.edNettoimp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNettoimp.Properties.Appearance.Options.UseBackColor = True
        Me.edNettoimp.Properties.Appearance.Options.UseTextOptions = True
        Me.edNettoimp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNettoimp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNettoimp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNettoimp.Properties.AutoHeight = False
        Me.edNettoimp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNettoimp.Properties.MaxLength = 65536
        Me.edNettoimp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNettoimp.Size = New System.Drawing.Size(112, 20)
        Me.edNettoimp.TabIndex = 52
        Me.edCompens.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCompens.Enabled = False
        Me.edCompens.Location = New System.Drawing.Point(166, 90)
        Me.edCompens.Name = "edCompens"
        Me.edCompens.NTSDbField = ""
        Me.edCompens.NTSFormat = "0"
        Me.edCompens.NTSForzaVisZoom = False
        Me.edCompens.NTSOldValue = ""
        Me.edCompens.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCompens.Properties.Appearance.Options.UseBackColor = True
        Me.edCompens.Properties.Appearance.Options.UseTextOptions = True
        Me.edCompens.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCompens.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCompens.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCompens.Properties.AutoHeight = False
        Me.edCompens.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edCompens.Properties.MaxLength = 65536
        Me.edCompens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCompens.Size = New System.Drawing.Size(112, 20)
        Me.edCompens.TabIndex = 51
        Me.ed7totfat.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7totfat.Enabled = False
        Me.ed7totfat.Location = New System.Drawing.Point(166, 5)
        Me.ed7totfat.Name = "ed7totfat"
        Me.ed7totfat.NTSDbField = ""
        Me.ed7totfat.NTSFormat = "0"
        Me.ed7totfat.NTSForzaVisZoom = False
        Me.ed7totfat.NTSOldValue = ""
        Me.ed7totfat.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7totfat.Properties.Appearance.Options.UseBackColor = True
        Me.ed7totfat.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7totfat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7totfat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7totfat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7totfat.Properties.AutoHeight = False
        Me.ed7totfat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7totfat.Properties.MaxLength = 65536
        Me.ed7totfat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7totfat.Size = New System.Drawing.Size(112, 20)
        Me.ed7totfat.TabIndex = 50
        Me.lbRitenut.AutoSize = True
        Me.lbRitenut.BackColor = System.Drawing.Color.Transparent
        Me.lbRitenut.Location = New System.Drawing.Point(3, 137)
        Me.lbRitenut.Name = "lbRitenut"
        Me.lbRitenut.NTSDbField = ""
        Me.lbRitenut.Size = New System.Drawing.Size(81, 13)
        Me.lbRitenut.TabIndex = 49
        Me.lbRitenut.Text = "Ritenuta fiscale"
        Me.lbRitenut.Tooltip = ""
        Me.lbRitenut.UseMnemonic = False
        Me.lb7quopro.AutoSize = True
        Me.lb7quopro.BackColor = System.Drawing.Color.Transparent
        Me.lb7quopro.Location = New System.Drawing.Point(291, 93)
        Me.lb7quopro.Name = "lb7quopro"
        Me.lb7quopro.NTSDbField = ""
        Me.lb7quopro.Size = New System.Drawing.Size(149, 13)
        Me.lb7quopro.TabIndex = 48
        Me.lb7quopro.Text = "Quota provv. non sogg. a RA"
        Me.lb7quopro.Tooltip = ""
        Me.lb7quopro.UseMnemonic = False
        Me.lbNettoimp.AutoSize = True
        Me.lbNettoimp.BackColor = System.Drawing.Color.Transparent
        Me.lbNettoimp.Location = New System.Drawing.Point(3, 115)
        Me.lbNettoimp.Name = "lbNettoimp"
        Me.lbNettoimp.NTSDbField = ""
        Me.lbNettoimp.Size = New System.Drawing.Size(115, 13)
        Me.lbNettoimp.TabIndex = 47
        Me.lbNettoimp.Text = "Netto imponibile IRPEF"
        Me.lbNettoimp.Tooltip = ""
        Me.lbNettoimp.UseMnemonic = False
        Me.lbCompens.AutoSize = True
        Me.lbCompens.BackColor = System.Drawing.Color.Transparent
        Me.lbCompens.Location = New System.Drawing.Point(3, 93)
        Me.lbCompens.Name = "lbCompens"
        Me.lbCompens.NTSDbField = ""
        Me.lbCompens.Size = New System.Drawing.Size(57, 13)
        Me.lbCompens.TabIndex = 46
        Me.lbCompens.Text = "Compenso"
        Me.lbCompens.Tooltip = ""
        Me.lbCompens.UseMnemonic = False
        Me.ed7noncon.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7noncon.Location = New System.Drawing.Point(454, 47)
        Me.ed7noncon.Name = "ed7noncon"
        Me.ed7noncon.NTSDbField = ""
        Me.ed7noncon.NTSFormat = "0"
        Me.ed7noncon.NTSForzaVisZoom = False
        Me.ed7noncon.NTSOldValue = ""
        Me.ed7noncon.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7noncon.Properties.Appearance.Options.UseBackColor = True
        Me.ed7noncon.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7noncon.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7noncon.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7noncon.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7noncon.Properties.AutoHeight = False
        Me.ed7noncon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7noncon.Properties.MaxLength = 65536
        Me.ed7noncon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7noncon.Size = New System.Drawing.Size(112, 20)
        Me.ed7noncon.TabIndex = 45
        Me.lb7noncon.AutoSize = True
        Me.lb7noncon.BackColor = System.Drawing.Color.Transparent
        Me.lb7noncon.Location = New System.Drawing.Point(291, 50)
        Me.lb7noncon.Name = "lb7noncon"
        Me.lb7noncon.NTSDbField = ""
        Me.lb7noncon.Size = New System.Drawing.Size(157, 13)
        Me.lb7noncon.TabIndex = 44
        Me.lb7noncon.Text = "Non sogg. riten. per reg. conv."
        Me.lb7noncon.Tooltip = ""
        Me.lb7noncon.UseMnemonic = False
        Me.lbNonsoggiva.AutoSize = True
        Me.lbNonsoggiva.BackColor = System.Drawing.Color.Transparent
        Me.lbNonsoggiva.Location = New System.Drawing.Point(3, 71)
        Me.lbNonsoggiva.Name = "lbNonsoggiva"
        Me.lbNonsoggiva.NTSDbField = ""
        Me.lbNonsoggiva.Size = New System.Drawing.Size(104, 13)
        Me.lbNonsoggiva.TabIndex = 43
        Me.lbNonsoggiva.Text = "Cassa commercialisti"
        Me.lbNonsoggiva.Tooltip = ""
        Me.lbNonsoggiva.UseMnemonic = False
        Me.lbNonsogg.AutoSize = True
        Me.lbNonsogg.BackColor = System.Drawing.Color.Transparent
        Me.lbNonsogg.Location = New System.Drawing.Point(3, 50)
        Me.lbNonsogg.Name = "lbNonsogg"
        Me.lbNonsogg.NTSDbField = ""
        Me.lbNonsogg.Size = New System.Drawing.Size(157, 13)
        Me.lbNonsogg.TabIndex = 42
        Me.lbNonsogg.Text = "Non soggetti (spese anticipate)"
        Me.lbNonsogg.Tooltip = ""
        Me.lbNonsogg.UseMnemonic = False
        Me.edNonsoggiva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNonsoggiva.Location = New System.Drawing.Point(166, 68)
        Me.edNonsoggiva.Name = "edNonsoggiva"
        Me.edNonsoggiva.NTSDbField = ""
        Me.edNonsoggiva.NTSFormat = "0"
        Me.edNonsoggiva.NTSForzaVisZoom = False
        Me.edNonsoggiva.NTSOldValue = ""
        Me.edNonsoggiva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNonsoggiva.Properties.Appearance.Options.UseBackColor = True
        Me.edNonsoggiva.Properties.Appearance.Options.UseTextOptions = True
        Me.edNonsoggiva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNonsoggiva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNonsoggiva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNonsoggiva.Properties.AutoHeight = False
        Me.edNonsoggiva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNonsoggiva.Properties.MaxLength = 65536
        Me.edNonsoggiva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNonsoggiva.Size = New System.Drawing.Size(112, 20)
        Me.edNonsoggiva.TabIndex = 41
        Me.edNonsogg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edNonsogg.Location = New System.Drawing.Point(166, 47)
        Me.edNonsogg.Name = "edNonsogg"
        Me.edNonsogg.NTSDbField = ""
        Me.edNonsogg.NTSFormat = "0"
        Me.edNonsogg.NTSForzaVisZoom = False
        Me.edNonsogg.NTSOldValue = ""
        Me.edNonsogg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNonsogg.Properties.Appearance.Options.UseBackColor = True
        Me.edNonsogg.Properties.Appearance.Options.UseTextOptions = True
        Me.edNonsogg.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNonsogg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNonsogg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNonsogg.Properties.AutoHeight = False
        Me.edNonsogg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNonsogg.Properties.MaxLength = 65536
        Me.edNonsogg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNonsogg.Size = New System.Drawing.Size(112, 20)
        Me.edNonsogg.TabIndex = 40
        Me.lbIva.AutoSize = True
        Me.lbIva.BackColor = System.Drawing.Color.Transparent
        Me.lbIva.Location = New System.Drawing.Point(3, 29)
        Me.lbIva.Name = "lbIva"
        Me.lbIva.NTSDbField = ""
        Me.lbIva.Size = New System.Drawing.Size(23, 13)
        Me.lbIva.TabIndex = 39
        Me.lbIva.Text = "Iva"
        Me.lbIva.Tooltip = ""
        Me.lbIva.UseMnemonic = False
        Me.lb7totfat.AutoSize = True
        Me.lb7totfat.BackColor = System.Drawing.Color.Transparent
        Me.lb7totfat.Location = New System.Drawing.Point(3, 8)
        Me.lb7totfat.Name = "lb7totfat"
        Me.lb7totfat.NTSDbField = ""
        Me.lb7totfat.Size = New System.Drawing.Size(74, 13)
        Me.lb7totfat.TabIndex = 38
        Me.lb7totfat.Text = "Totale fattura"
        Me.lb7totfat.Tooltip = ""
        Me.lb7totfat.UseMnemonic = False
        Me.edIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIva.Location = New System.Drawing.Point(166, 26)
        Me.edIva.Name = "edIva"
        Me.edIva.NTSDbField = ""
        Me.edIva.NTSFormat = "0"
        Me.edIva.NTSForzaVisZoom = False
        Me.edIva.NTSOldValue = ""
        Me.edIva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edIva.Properties.Appearance.Options.UseBackColor = True
        Me.edIva.Properties.Appearance.Options.UseTextOptions = True
        Me.edIva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edIva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIva.Properties.AutoHeight = False
        Me.edIva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edIva.Properties.MaxLength = 65536
        Me.edIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIva.Size = New System.Drawing.Size(112, 20)
        Me.edIva.TabIndex = 37
        Me.pnPercentuali.AllowDrop = True
        Me.pnPercentuali.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPercentuali.Appearance.Options.UseBackColor = True
        Me.pnPercentuali.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPercentuali.Controls.Add(Me.lbPercomp)
        Me.pnPercentuali.Controls.Add(Me.edPercomp)
        Me.pnPercentuali.Controls.Add(Me.edPerrite)
        Me.pnPercentuali.Controls.Add(Me.edPrpercomp)
        Me.pnPercentuali.Controls.Add(Me.ed7alicom)
        Me.pnPercentuali.Controls.Add(Me.edPrperritedit)
        Me.pnPercentuali.Controls.Add(Me.edPrperriteper)
        Me.pnPercentuali.Controls.Add(Me.lbPerrite)
        Me.pnPercentuali.Controls.Add(Me.lbPrpercomp)
        Me.pnPercentuali.Controls.Add(Me.lb7alicom)
        Me.pnPercentuali.Controls.Add(Me.lbPrperritedit)
        Me.pnPercentuali.Controls.Add(Me.lbPrperriteper)
        Me.pnPercentuali.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPercentuali.Location = New System.Drawing.Point(7, 110)
        Me.pnPercentuali.Name = "pnPercentuali"
        Me.pnPercentuali.NTSActiveTrasparency = True
        Me.pnPercentuali.Size = New System.Drawing.Size(188, 146)
        Me.pnPercentuali.TabIndex = 63
        Me.pnPercentuali.Text = "NtsPanel1"
        Me.lbPercomp.AutoSize = True
        Me.lbPercomp.BackColor = System.Drawing.Color.Transparent
        Me.lbPercomp.Location = New System.Drawing.Point(0, 7)
        Me.lbPercomp.Name = "lbPercomp"
        Me.lbPercomp.NTSDbField = ""
        Me.lbPercomp.Size = New System.Drawing.Size(71, 13)
        Me.lbPercomp.TabIndex = 31
        Me.lbPercomp.Text = "% Compenso"
        Me.lbPercomp.Tooltip = ""
        Me.lbPercomp.UseMnemonic = False
        Me.edPercomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPercomp.Location = New System.Drawing.Point(130, 4)
        Me.edPercomp.Name = "edPercomp"
        Me.edPercomp.NTSDbField = ""
        Me.edPercomp.NTSFormat = "0"
        Me.edPercomp.NTSForzaVisZoom = False
        Me.edPercomp.NTSOldValue = ""
        Me.edPercomp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPercomp.Properties.Appearance.Options.UseBackColor = True
        Me.edPercomp.Properties.Appearance.Options.UseTextOptions = True
        Me.edPercomp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPercomp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPercomp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPercomp.Properties.AutoHeight = False
        Me.edPercomp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPercomp.Properties.MaxLength = 65536
        Me.edPercomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPercomp.Size = New System.Drawing.Size(49, 20)
        Me.edPercomp.TabIndex = 25
        Me.edPerrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPerrite.Location = New System.Drawing.Point(130, 26)
        Me.edPerrite.Name = "edPerrite"
        Me.edPerrite.NTSDbField = ""
        Me.edPerrite.NTSFormat = "0"
        Me.edPerrite.NTSForzaVisZoom = False
        Me.edPerrite.NTSOldValue = ""
        Me.edPerrite.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPerrite.Properties.Appearance.Options.UseBackColor = True
        Me.edPerrite.Properties.Appearance.Options.UseTextOptions = True
        Me.edPerrite.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPerrite.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPerrite.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPerrite.Properties.AutoHeight = False
        Me.edPerrite.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPerrite.Properties.MaxLength = 65536
        Me.edPerrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPerrite.Size = New System.Drawing.Size(49, 20)
        Me.edPerrite.TabIndex = 26
        Me.edPrpercomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPrpercomp.Location = New System.Drawing.Point(130, 49)
        Me.edPrpercomp.Name = "edPrpercomp"
        Me.edPrpercomp.NTSDbField = ""
        Me.edPrpercomp.NTSFormat = "0"
        Me.edPrpercomp.NTSForzaVisZoom = False
        Me.edPrpercomp.NTSOldValue = ""
        Me.edPrpercomp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPrpercomp.Properties.Appearance.Options.UseBackColor = True
        Me.edPrpercomp.Properties.Appearance.Options.UseTextOptions = True
        Me.edPrpercomp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPrpercomp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPrpercomp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPrpercomp.Properties.AutoHeight = False
        Me.edPrpercomp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPrpercomp.Properties.MaxLength = 65536
        Me.edPrpercomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPrpercomp.Size = New System.Drawing.Size(49, 20)
        Me.edPrpercomp.TabIndex = 27
        Me.ed7alicom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ed7alicom.Location = New System.Drawing.Point(130, 71)
        Me.ed7alicom.Name = "ed7alicom"
        Me.ed7alicom.NTSDbField = ""
        Me.ed7alicom.NTSFormat = "0"
        Me.ed7alicom.NTSForzaVisZoom = False
        Me.ed7alicom.NTSOldValue = ""
        Me.ed7alicom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7alicom.Properties.Appearance.Options.UseBackColor = True
        Me.ed7alicom.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7alicom.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7alicom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7alicom.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7alicom.Properties.AutoHeight = False
        Me.ed7alicom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7alicom.Properties.MaxLength = 65536
        Me.ed7alicom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7alicom.Size = New System.Drawing.Size(49, 20)
        Me.ed7alicom.TabIndex = 28
        Me.edPrperritedit.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPrperritedit.Location = New System.Drawing.Point(130, 94)
        Me.edPrperritedit.Name = "edPrperritedit"
        Me.edPrperritedit.NTSDbField = ""
        Me.edPrperritedit.NTSFormat = "0"
        Me.edPrperritedit.NTSForzaVisZoom = False
        Me.edPrperritedit.NTSOldValue = ""
        Me.edPrperritedit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPrperritedit.Properties.Appearance.Options.UseBackColor = True
        Me.edPrperritedit.Properties.Appearance.Options.UseTextOptions = True
        Me.edPrperritedit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPrperritedit.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPrperritedit.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPrperritedit.Properties.AutoHeight = False
        Me.edPrperritedit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPrperritedit.Properties.MaxLength = 65536
        Me.edPrperritedit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPrperritedit.Size = New System.Drawing.Size(49, 20)
        Me.edPrperritedit.TabIndex = 29
        Me.edPrperriteper.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPrperriteper.Location = New System.Drawing.Point(130, 117)
        Me.edPrperriteper.Name = "edPrperriteper"
        Me.edPrperriteper.NTSDbField = ""
        Me.edPrperriteper.NTSFormat = "0"
        Me.edPrperriteper.NTSForzaVisZoom = False
        Me.edPrperriteper.NTSOldValue = ""
        Me.edPrperriteper.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPrperriteper.Properties.Appearance.Options.UseBackColor = True
        Me.edPrperriteper.Properties.Appearance.Options.UseTextOptions = True
        Me.edPrperriteper.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPrperriteper.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPrperriteper.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPrperriteper.Properties.AutoHeight = False
        Me.edPrperriteper.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edPrperriteper.Properties.MaxLength = 65536
        Me.edPrperriteper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPrperriteper.Size = New System.Drawing.Size(49, 20)
        Me.edPrperriteper.TabIndex = 30
        Me.lbPerrite.AutoSize = True
        Me.lbPerrite.BackColor = System.Drawing.Color.Transparent
        Me.lbPerrite.Location = New System.Drawing.Point(0, 29)
        Me.lbPerrite.Name = "lbPerrite"
        Me.lbPerrite.NTSDbField = ""
        Me.lbPerrite.Size = New System.Drawing.Size(95, 13)
        Me.lbPerrite.TabIndex = 32
        Me.lbPerrite.Text = "% Ritenuta fiscale"
        Me.lbPerrite.Tooltip = ""
        Me.lbPerrite.UseMnemonic = False
        Me.lbPrpercomp.AutoSize = True
        Me.lbPrpercomp.BackColor = System.Drawing.Color.Transparent
        Me.lbPrpercomp.Location = New System.Drawing.Point(0, 52)
        Me.lbPrpercomp.Name = "lbPrpercomp"
        Me.lbPrpercomp.NTSDbField = ""
        Me.lbPrpercomp.Size = New System.Drawing.Size(95, 13)
        Me.lbPrpercomp.TabIndex = 33
        Me.lbPrpercomp.Text = "% Comp.fini prev."
        Me.lbPrpercomp.Tooltip = ""
        Me.lbPrpercomp.UseMnemonic = False
        Me.lb7alicom.AutoSize = True
        Me.lb7alicom.BackColor = System.Drawing.Color.Transparent
        Me.lb7alicom.Location = New System.Drawing.Point(0, 74)
        Me.lb7alicom.Name = "lb7alicom"
        Me.lb7alicom.NTSDbField = ""
        Me.lb7alicom.Size = New System.Drawing.Size(118, 13)
        Me.lb7alicom.TabIndex = 34
        Me.lb7alicom.Text = "% Cassa commercialisti"
        Me.lb7alicom.Tooltip = ""
        Me.lb7alicom.UseMnemonic = False
        Me.lbPrperritedit.AutoSize = True
        Me.lbPrperritedit.BackColor = System.Drawing.Color.Transparent
        Me.lbPrperritedit.Location = New System.Drawing.Point(0, 97)
        Me.lbPrperritedit.Name = "lbPrperritedit"
        Me.lbPrperritedit.NTSDbField = ""
        Me.lbPrperritedit.Size = New System.Drawing.Size(105, 13)
        Me.lbPrperritedit.TabIndex = 35
        Me.lbPrperritedit.Text = "% Rit.prev.car.ditta"
        Me.lbPrperritedit.Tooltip = ""
        Me.lbPrperritedit.UseMnemonic = False
        Me.lbPrperriteper.AutoSize = True
        Me.lbPrperriteper.BackColor = System.Drawing.Color.Transparent
        Me.lbPrperriteper.Location = New System.Drawing.Point(0, 120)
        Me.lbPrperriteper.Name = "lbPrperriteper"
        Me.lbPrperriteper.NTSDbField = ""
        Me.lbPrperriteper.Size = New System.Drawing.Size(108, 13)
        Me.lbPrperriteper.TabIndex = 36
        Me.lbPrperriteper.Text = "% Rit.prev.car.perc."
        Me.lbPrperriteper.Tooltip = ""
        Me.lbPrperriteper.UseMnemonic = False
        Me.NtsTabPage2.AllowDrop = True
        Me.NtsTabPage2.Controls.Add(Me.pnAltrimporti)
        Me.NtsTabPage2.Enable = True
        Me.NtsTabPage2.Name = "NtsTabPage2"
        Me.NtsTabPage2.Size = New System.Drawing.Size(771, 258)
        Me.NtsTabPage2.Text = "&2 - Altri importi"
        Me.pnAltrimporti.AllowDrop = True
        Me.pnAltrimporti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAltrimporti.Appearance.Options.UseBackColor = True
        Me.pnAltrimporti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAltrimporti.Controls.Add(Me.pnAltrimportiDx)
        Me.pnAltrimporti.Controls.Add(Me.pnAltrimportiSx)
        Me.pnAltrimporti.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAltrimporti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAltrimporti.Location = New System.Drawing.Point(0, 0)
        Me.pnAltrimporti.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAltrimporti.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAltrimporti.Name = "pnAltrimporti"
        Me.pnAltrimporti.NTSActiveTrasparency = True
        Me.pnAltrimporti.Size = New System.Drawing.Size(771, 258)
        Me.pnAltrimporti.TabIndex = 0
        Me.pnAltrimporti.Text = "NtsPanel1"
        Me.pnAltrimportiDx.AllowDrop = True
        Me.pnAltrimportiDx.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAltrimportiDx.Appearance.Options.UseBackColor = True
        Me.pnAltrimportiDx.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAltrimportiDx.Controls.Add(Me.fmGla)
        Me.pnAltrimportiDx.Controls.Add(Me.fmNotule)
        Me.pnAltrimportiDx.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAltrimportiDx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAltrimportiDx.Location = New System.Drawing.Point(334, 0)
        Me.pnAltrimportiDx.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAltrimportiDx.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAltrimportiDx.Name = "pnAltrimportiDx"
        Me.pnAltrimportiDx.NTSActiveTrasparency = True
        Me.pnAltrimportiDx.Size = New System.Drawing.Size(437, 258)
        Me.pnAltrimportiDx.TabIndex = 1
        Me.pnAltrimportiDx.Text = "NtsPanel2"
        Me.fmGla.AllowDrop = True
        Me.fmGla.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmGla.Appearance.Options.UseBackColor = True
        Me.fmGla.Controls.Add(Me.ed7alipre)
        Me.fmGla.Controls.Add(Me.ed7imppre)
        Me.fmGla.Controls.Add(Me.ed7finatt)
        Me.fmGla.Controls.Add(Me.ed7inatt)
        Me.fmGla.Controls.Add(Me.lb7alipreLabel)
        Me.fmGla.Controls.Add(Me.lb7imppreLabel)
        Me.fmGla.Controls.Add(Me.lb7finattLabel)
        Me.fmGla.Controls.Add(Me.lb7inattLabel)
        Me.fmGla.Controls.Add(Me.cb7codass)
        Me.fmGla.Controls.Add(Me.lb7codassLabel)
        Me.fmGla.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmGla.Location = New System.Drawing.Point(8, 97)
        Me.fmGla.Name = "fmGla"
        Me.fmGla.Size = New System.Drawing.Size(421, 142)
        Me.fmGla.TabIndex = 1
        Me.fmGla.Text = "GLA"
        Me.ed7alipre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ed7alipre.Location = New System.Drawing.Point(333, 110)
        Me.ed7alipre.Name = "ed7alipre"
        Me.ed7alipre.NTSDbField = ""
        Me.ed7alipre.NTSFormat = "0"
        Me.ed7alipre.NTSForzaVisZoom = False
        Me.ed7alipre.NTSOldValue = ""
        Me.ed7alipre.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7alipre.Properties.Appearance.Options.UseBackColor = True
        Me.ed7alipre.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7alipre.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7alipre.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7alipre.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7alipre.Properties.AutoHeight = False
        Me.ed7alipre.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7alipre.Properties.MaxLength = 65536
        Me.ed7alipre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7alipre.Size = New System.Drawing.Size(83, 20)
        Me.ed7alipre.TabIndex = 64
        Me.ed7imppre.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7imppre.Location = New System.Drawing.Point(304, 88)
        Me.ed7imppre.Name = "ed7imppre"
        Me.ed7imppre.NTSDbField = ""
        Me.ed7imppre.NTSFormat = "0"
        Me.ed7imppre.NTSForzaVisZoom = False
        Me.ed7imppre.NTSOldValue = ""
        Me.ed7imppre.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7imppre.Properties.Appearance.Options.UseBackColor = True
        Me.ed7imppre.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7imppre.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7imppre.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7imppre.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7imppre.Properties.AutoHeight = False
        Me.ed7imppre.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7imppre.Properties.MaxLength = 65536
        Me.ed7imppre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7imppre.Size = New System.Drawing.Size(112, 20)
        Me.ed7imppre.TabIndex = 63
        Me.ed7finatt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7finatt.EditValue = "09/07/2006"
        Me.ed7finatt.Location = New System.Drawing.Point(333, 66)
        Me.ed7finatt.Name = "ed7finatt"
        Me.ed7finatt.NTSDbField = ""
        Me.ed7finatt.NTSForzaVisZoom = False
        Me.ed7finatt.NTSOldValue = "09/07/2006"
        Me.ed7finatt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7finatt.Properties.Appearance.Options.UseBackColor = True
        Me.ed7finatt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7finatt.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7finatt.Properties.AutoHeight = False
        Me.ed7finatt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7finatt.Properties.MaxLength = 65536
        Me.ed7finatt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7finatt.Size = New System.Drawing.Size(83, 20)
        Me.ed7finatt.TabIndex = 27
        Me.ed7inatt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7inatt.EditValue = "09/07/2006"
        Me.ed7inatt.Location = New System.Drawing.Point(333, 44)
        Me.ed7inatt.Name = "ed7inatt"
        Me.ed7inatt.NTSDbField = ""
        Me.ed7inatt.NTSForzaVisZoom = False
        Me.ed7inatt.NTSOldValue = "09/07/2006"
        Me.ed7inatt.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7inatt.Properties.Appearance.Options.UseBackColor = True
        Me.ed7inatt.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7inatt.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7inatt.Properties.AutoHeight = False
        Me.ed7inatt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7inatt.Properties.MaxLength = 65536
        Me.ed7inatt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7inatt.Size = New System.Drawing.Size(83, 20)
        Me.ed7inatt.TabIndex = 26
        Me.lb7alipreLabel.AutoSize = True
        Me.lb7alipreLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7alipreLabel.Location = New System.Drawing.Point(5, 115)
        Me.lb7alipreLabel.Name = "lb7alipreLabel"
        Me.lb7alipreLabel.NTSDbField = ""
        Me.lb7alipreLabel.Size = New System.Drawing.Size(156, 13)
        Me.lb7alipreLabel.TabIndex = 12
        Me.lb7alipreLabel.Text = "Aliquota contributi previdenziali"
        Me.lb7alipreLabel.Tooltip = ""
        Me.lb7alipreLabel.UseMnemonic = False
        Me.lb7imppreLabel.AutoSize = True
        Me.lb7imppreLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7imppreLabel.Location = New System.Drawing.Point(5, 91)
        Me.lb7imppreLabel.Name = "lb7imppreLabel"
        Me.lb7imppreLabel.NTSDbField = ""
        Me.lb7imppreLabel.Size = New System.Drawing.Size(121, 13)
        Me.lb7imppreLabel.TabIndex = 11
        Me.lb7imppreLabel.Text = "Imponibile previdenziale"
        Me.lb7imppreLabel.Tooltip = ""
        Me.lb7imppreLabel.UseMnemonic = False
        Me.lb7finattLabel.AutoSize = True
        Me.lb7finattLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7finattLabel.Location = New System.Drawing.Point(5, 69)
        Me.lb7finattLabel.Name = "lb7finattLabel"
        Me.lb7finattLabel.NTSDbField = ""
        Me.lb7finattLabel.Size = New System.Drawing.Size(88, 13)
        Me.lb7finattLabel.TabIndex = 10
        Me.lb7finattLabel.Text = "Data fine attività"
        Me.lb7finattLabel.Tooltip = ""
        Me.lb7finattLabel.UseMnemonic = False
        Me.lb7inattLabel.AutoSize = True
        Me.lb7inattLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7inattLabel.Location = New System.Drawing.Point(5, 47)
        Me.lb7inattLabel.Name = "lb7inattLabel"
        Me.lb7inattLabel.NTSDbField = ""
        Me.lb7inattLabel.Size = New System.Drawing.Size(93, 13)
        Me.lb7inattLabel.TabIndex = 9
        Me.lb7inattLabel.Text = "Data inizio attività"
        Me.lb7inattLabel.Tooltip = ""
        Me.lb7inattLabel.UseMnemonic = False
        Me.cb7codass.Cursor = System.Windows.Forms.Cursors.Default
        Me.cb7codass.DataSource = Nothing
        Me.cb7codass.DisplayMember = ""
        Me.cb7codass.Location = New System.Drawing.Point(200, 22)
        Me.cb7codass.Name = "cb7codass"
        Me.cb7codass.NTSDbField = ""
        Me.cb7codass.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cb7codass.Properties.Appearance.Options.UseBackColor = True
        Me.cb7codass.Properties.AutoHeight = False
        Me.cb7codass.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cb7codass.Properties.DropDownRows = 30
        Me.cb7codass.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cb7codass.SelectedValue = ""
        Me.cb7codass.Size = New System.Drawing.Size(216, 20)
        Me.cb7codass.TabIndex = 8
        Me.cb7codass.ValueMember = ""
        Me.lb7codassLabel.AutoSize = True
        Me.lb7codassLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7codassLabel.Location = New System.Drawing.Point(5, 25)
        Me.lb7codassLabel.Name = "lb7codassLabel"
        Me.lb7codassLabel.NTSDbField = ""
        Me.lb7codassLabel.Size = New System.Drawing.Size(189, 13)
        Me.lb7codassLabel.TabIndex = 7
        Me.lb7codassLabel.Text = "Codice forma assicurativa obbligatoria"
        Me.lb7codassLabel.Tooltip = ""
        Me.lb7codassLabel.UseMnemonic = False
        Me.fmNotule.AllowDrop = True
        Me.fmNotule.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmNotule.Appearance.Options.UseBackColor = True
        Me.fmNotule.Controls.Add(Me.ed7numnot)
        Me.fmNotule.Controls.Add(Me.ed7alfnot)
        Me.fmNotule.Controls.Add(Me.ed7datnot)
        Me.fmNotule.Controls.Add(Me.lb7datnotLabel)
        Me.fmNotule.Controls.Add(Me.lbNotulaLabel)
        Me.fmNotule.Controls.Add(Me.ckRicfatt)
        Me.fmNotule.Controls.Add(Me.ckAvvparc)
        Me.fmNotule.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmNotule.Location = New System.Drawing.Point(8, 9)
        Me.fmNotule.Name = "fmNotule"
        Me.fmNotule.ShowCaption = False
        Me.fmNotule.Size = New System.Drawing.Size(421, 83)
        Me.fmNotule.TabIndex = 0
        Me.ed7numnot.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7numnot.EditValue = "0"
        Me.ed7numnot.Enabled = False
        Me.ed7numnot.Location = New System.Drawing.Point(88, 30)
        Me.ed7numnot.Name = "ed7numnot"
        Me.ed7numnot.NTSDbField = ""
        Me.ed7numnot.NTSFormat = "0"
        Me.ed7numnot.NTSForzaVisZoom = False
        Me.ed7numnot.NTSOldValue = ""
        Me.ed7numnot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7numnot.Properties.Appearance.Options.UseBackColor = True
        Me.ed7numnot.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7numnot.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7numnot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7numnot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7numnot.Properties.AutoHeight = False
        Me.ed7numnot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7numnot.Properties.MaxLength = 65536
        Me.ed7numnot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7numnot.Size = New System.Drawing.Size(84, 20)
        Me.ed7numnot.TabIndex = 60
        Me.ed7alfnot.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7alfnot.Enabled = False
        Me.ed7alfnot.Location = New System.Drawing.Point(178, 30)
        Me.ed7alfnot.Name = "ed7alfnot"
        Me.ed7alfnot.NTSDbField = ""
        Me.ed7alfnot.NTSForzaVisZoom = False
        Me.ed7alfnot.NTSOldValue = ""
        Me.ed7alfnot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7alfnot.Properties.Appearance.Options.UseBackColor = True
        Me.ed7alfnot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7alfnot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7alfnot.Properties.AutoHeight = False
        Me.ed7alfnot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7alfnot.Properties.MaxLength = 65536
        Me.ed7alfnot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7alfnot.Size = New System.Drawing.Size(45, 20)
        Me.ed7alfnot.TabIndex = 59
        Me.ed7datnot.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7datnot.EditValue = "09/07/2006"
        Me.ed7datnot.Enabled = False
        Me.ed7datnot.Location = New System.Drawing.Point(333, 30)
        Me.ed7datnot.Name = "ed7datnot"
        Me.ed7datnot.NTSDbField = ""
        Me.ed7datnot.NTSForzaVisZoom = False
        Me.ed7datnot.NTSOldValue = "09/07/2006"
        Me.ed7datnot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7datnot.Properties.Appearance.Options.UseBackColor = True
        Me.ed7datnot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7datnot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7datnot.Properties.AutoHeight = False
        Me.ed7datnot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7datnot.Properties.MaxLength = 65536
        Me.ed7datnot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7datnot.Size = New System.Drawing.Size(83, 20)
        Me.ed7datnot.TabIndex = 25
        Me.lb7datnotLabel.AutoSize = True
        Me.lb7datnotLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7datnotLabel.Location = New System.Drawing.Point(266, 33)
        Me.lb7datnotLabel.Name = "lb7datnotLabel"
        Me.lb7datnotLabel.NTSDbField = ""
        Me.lb7datnotLabel.Size = New System.Drawing.Size(30, 13)
        Me.lb7datnotLabel.TabIndex = 24
        Me.lb7datnotLabel.Text = "Data"
        Me.lb7datnotLabel.Tooltip = ""
        Me.lb7datnotLabel.UseMnemonic = False
        Me.lbNotulaLabel.AutoSize = True
        Me.lbNotulaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbNotulaLabel.Location = New System.Drawing.Point(5, 33)
        Me.lbNotulaLabel.Name = "lbNotulaLabel"
        Me.lbNotulaLabel.NTSDbField = ""
        Me.lbNotulaLabel.Size = New System.Drawing.Size(79, 13)
        Me.lbNotulaLabel.TabIndex = 19
        Me.lbNotulaLabel.Text = "N°/serie notula"
        Me.lbNotulaLabel.Tooltip = ""
        Me.lbNotulaLabel.UseMnemonic = False
        Me.ckRicfatt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRicfatt.Enabled = False
        Me.ckRicfatt.Location = New System.Drawing.Point(269, 5)
        Me.ckRicfatt.Name = "ckRicfatt"
        Me.ckRicfatt.NTSCheckValue = "S"
        Me.ckRicfatt.NTSUnCheckValue = "N"
        Me.ckRicfatt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRicfatt.Properties.Appearance.Options.UseBackColor = True
        Me.ckRicfatt.Properties.AutoHeight = False
        Me.ckRicfatt.Properties.Caption = "Ricevuta parcella/fattura"
        Me.ckRicfatt.Size = New System.Drawing.Size(147, 19)
        Me.ckRicfatt.TabIndex = 1
        Me.ckAvvparc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAvvparc.Enabled = False
        Me.ckAvvparc.Location = New System.Drawing.Point(6, 5)
        Me.ckAvvparc.Name = "ckAvvparc"
        Me.ckAvvparc.NTSCheckValue = "S"
        Me.ckAvvparc.NTSUnCheckValue = "N"
        Me.ckAvvparc.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAvvparc.Properties.Appearance.Options.UseBackColor = True
        Me.ckAvvparc.Properties.AutoHeight = False
        Me.ckAvvparc.Properties.Caption = "Avviso di parcella/notula"
        Me.ckAvvparc.Size = New System.Drawing.Size(160, 19)
        Me.ckAvvparc.TabIndex = 0
        Me.pnAltrimportiSx.AllowDrop = True
        Me.pnAltrimportiSx.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAltrimportiSx.Appearance.Options.UseBackColor = True
        Me.pnAltrimportiSx.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAltrimportiSx.Controls.Add(Me.ed7ritpre)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7ritpreLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7impoprLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7impopr)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7regsos)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7ritsos)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7regsosLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7regtraLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7altsomLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7regtra)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7altsom)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7impenpLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.lb7ritsosLabel)
        Me.pnAltrimportiSx.Controls.Add(Me.ed7impenp)
        Me.pnAltrimportiSx.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAltrimportiSx.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnAltrimportiSx.Location = New System.Drawing.Point(0, 0)
        Me.pnAltrimportiSx.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAltrimportiSx.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAltrimportiSx.Name = "pnAltrimportiSx"
        Me.pnAltrimportiSx.NTSActiveTrasparency = True
        Me.pnAltrimportiSx.Size = New System.Drawing.Size(334, 258)
        Me.pnAltrimportiSx.TabIndex = 0
        Me.pnAltrimportiSx.Text = "NtsPanel1"
        Me.ed7ritpre.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7ritpre.Location = New System.Drawing.Point(212, 164)
        Me.ed7ritpre.Name = "ed7ritpre"
        Me.ed7ritpre.NTSDbField = ""
        Me.ed7ritpre.NTSFormat = "0"
        Me.ed7ritpre.NTSForzaVisZoom = False
        Me.ed7ritpre.NTSOldValue = ""
        Me.ed7ritpre.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7ritpre.Properties.Appearance.Options.UseBackColor = True
        Me.ed7ritpre.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7ritpre.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7ritpre.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7ritpre.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7ritpre.Properties.AutoHeight = False
        Me.ed7ritpre.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7ritpre.Properties.MaxLength = 65536
        Me.ed7ritpre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7ritpre.Size = New System.Drawing.Size(112, 20)
        Me.ed7ritpre.TabIndex = 65
        Me.lb7ritpreLabel.AutoSize = True
        Me.lb7ritpreLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7ritpreLabel.Location = New System.Drawing.Point(10, 167)
        Me.lb7ritpreLabel.Name = "lb7ritpreLabel"
        Me.lb7ritpreLabel.NTSDbField = ""
        Me.lb7ritpreLabel.Size = New System.Drawing.Size(166, 13)
        Me.lb7ritpreLabel.TabIndex = 64
        Me.lb7ritpreLabel.Text = "Ritenute operate anni precedenti"
        Me.lb7ritpreLabel.Tooltip = ""
        Me.lb7ritpreLabel.UseMnemonic = False
        Me.lb7impoprLabel.AutoSize = True
        Me.lb7impoprLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7impoprLabel.Location = New System.Drawing.Point(10, 145)
        Me.lb7impoprLabel.Name = "lb7impoprLabel"
        Me.lb7impoprLabel.NTSDbField = ""
        Me.lb7impoprLabel.Size = New System.Drawing.Size(132, 13)
        Me.lb7impoprLabel.TabIndex = 63
        Me.lb7impoprLabel.Text = "Imponibile anni precedenti"
        Me.lb7impoprLabel.Tooltip = ""
        Me.lb7impoprLabel.UseMnemonic = False
        Me.ed7impopr.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7impopr.Location = New System.Drawing.Point(212, 142)
        Me.ed7impopr.Name = "ed7impopr"
        Me.ed7impopr.NTSDbField = ""
        Me.ed7impopr.NTSFormat = "0"
        Me.ed7impopr.NTSForzaVisZoom = False
        Me.ed7impopr.NTSOldValue = ""
        Me.ed7impopr.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7impopr.Properties.Appearance.Options.UseBackColor = True
        Me.ed7impopr.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7impopr.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7impopr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7impopr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7impopr.Properties.AutoHeight = False
        Me.ed7impopr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7impopr.Properties.MaxLength = 65536
        Me.ed7impopr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7impopr.Size = New System.Drawing.Size(112, 20)
        Me.ed7impopr.TabIndex = 62
        Me.ed7regsos.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7regsos.Location = New System.Drawing.Point(212, 94)
        Me.ed7regsos.Name = "ed7regsos"
        Me.ed7regsos.NTSDbField = ""
        Me.ed7regsos.NTSFormat = "0"
        Me.ed7regsos.NTSForzaVisZoom = False
        Me.ed7regsos.NTSOldValue = ""
        Me.ed7regsos.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7regsos.Properties.Appearance.Options.UseBackColor = True
        Me.ed7regsos.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7regsos.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7regsos.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7regsos.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7regsos.Properties.AutoHeight = False
        Me.ed7regsos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7regsos.Properties.MaxLength = 65536
        Me.ed7regsos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7regsos.Size = New System.Drawing.Size(112, 20)
        Me.ed7regsos.TabIndex = 61
        Me.ed7ritsos.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7ritsos.Location = New System.Drawing.Point(212, 9)
        Me.ed7ritsos.Name = "ed7ritsos"
        Me.ed7ritsos.NTSDbField = ""
        Me.ed7ritsos.NTSFormat = "0"
        Me.ed7ritsos.NTSForzaVisZoom = False
        Me.ed7ritsos.NTSOldValue = ""
        Me.ed7ritsos.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7ritsos.Properties.Appearance.Options.UseBackColor = True
        Me.ed7ritsos.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7ritsos.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7ritsos.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7ritsos.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7ritsos.Properties.AutoHeight = False
        Me.ed7ritsos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7ritsos.Properties.MaxLength = 65536
        Me.ed7ritsos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7ritsos.Size = New System.Drawing.Size(112, 20)
        Me.ed7ritsos.TabIndex = 60
        Me.lb7regsosLabel.AutoSize = True
        Me.lb7regsosLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7regsosLabel.Location = New System.Drawing.Point(10, 97)
        Me.lb7regsosLabel.Name = "lb7regsosLabel"
        Me.lb7regsosLabel.NTSDbField = ""
        Me.lb7regsosLabel.Size = New System.Drawing.Size(150, 13)
        Me.lb7regsosLabel.TabIndex = 59
        Me.lb7regsosLabel.Text = "Addizionale regionale sospesa"
        Me.lb7regsosLabel.Tooltip = ""
        Me.lb7regsosLabel.UseMnemonic = False
        Me.lb7regtraLabel.AutoSize = True
        Me.lb7regtraLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7regtraLabel.Location = New System.Drawing.Point(10, 75)
        Me.lb7regtraLabel.Name = "lb7regtraLabel"
        Me.lb7regtraLabel.NTSDbField = ""
        Me.lb7regtraLabel.Size = New System.Drawing.Size(161, 13)
        Me.lb7regtraLabel.TabIndex = 58
        Me.lb7regtraLabel.Text = "Addizionale regionale trattenuta"
        Me.lb7regtraLabel.Tooltip = ""
        Me.lb7regtraLabel.UseMnemonic = False
        Me.lb7altsomLabel.AutoSize = True
        Me.lb7altsomLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7altsomLabel.Location = New System.Drawing.Point(10, 54)
        Me.lb7altsomLabel.Name = "lb7altsomLabel"
        Me.lb7altsomLabel.NTSDbField = ""
        Me.lb7altsomLabel.Size = New System.Drawing.Size(146, 13)
        Me.lb7altsomLabel.TabIndex = 57
        Me.lb7altsomLabel.Text = "Altre somme sogg. a ritenuta"
        Me.lb7altsomLabel.Tooltip = ""
        Me.lb7altsomLabel.UseMnemonic = False
        Me.ed7regtra.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7regtra.Location = New System.Drawing.Point(212, 72)
        Me.ed7regtra.Name = "ed7regtra"
        Me.ed7regtra.NTSDbField = ""
        Me.ed7regtra.NTSFormat = "0"
        Me.ed7regtra.NTSForzaVisZoom = False
        Me.ed7regtra.NTSOldValue = ""
        Me.ed7regtra.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7regtra.Properties.Appearance.Options.UseBackColor = True
        Me.ed7regtra.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7regtra.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7regtra.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7regtra.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7regtra.Properties.AutoHeight = False
        Me.ed7regtra.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7regtra.Properties.MaxLength = 65536
        Me.ed7regtra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7regtra.Size = New System.Drawing.Size(112, 20)
        Me.ed7regtra.TabIndex = 56
        Me.ed7altsom.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7altsom.Location = New System.Drawing.Point(212, 51)
        Me.ed7altsom.Name = "ed7altsom"
        Me.ed7altsom.NTSDbField = ""
        Me.ed7altsom.NTSFormat = "0"
        Me.ed7altsom.NTSForzaVisZoom = False
        Me.ed7altsom.NTSOldValue = ""
        Me.ed7altsom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7altsom.Properties.Appearance.Options.UseBackColor = True
        Me.ed7altsom.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7altsom.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7altsom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7altsom.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7altsom.Properties.AutoHeight = False
        Me.ed7altsom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7altsom.Properties.MaxLength = 65536
        Me.ed7altsom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7altsom.Size = New System.Drawing.Size(112, 20)
        Me.ed7altsom.TabIndex = 55
        Me.lb7impenpLabel.AutoSize = True
        Me.lb7impenpLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7impenpLabel.Location = New System.Drawing.Point(10, 33)
        Me.lb7impenpLabel.Name = "lb7impenpLabel"
        Me.lb7impenpLabel.NTSDbField = ""
        Me.lb7impenpLabel.Size = New System.Drawing.Size(80, 13)
        Me.lb7impenpLabel.TabIndex = 54
        Me.lb7impenpLabel.Text = "Imposta enpals"
        Me.lb7impenpLabel.Tooltip = ""
        Me.lb7impenpLabel.UseMnemonic = False
        Me.lb7ritsosLabel.AutoSize = True
        Me.lb7ritsosLabel.BackColor = System.Drawing.Color.Transparent
        Me.lb7ritsosLabel.Location = New System.Drawing.Point(10, 12)
        Me.lb7ritsosLabel.Name = "lb7ritsosLabel"
        Me.lb7ritsosLabel.NTSDbField = ""
        Me.lb7ritsosLabel.Size = New System.Drawing.Size(196, 13)
        Me.lb7ritsosLabel.TabIndex = 53
        Me.lb7ritsosLabel.Text = "Ritenute sospese per eventi eccezionali"
        Me.lb7ritsosLabel.Tooltip = ""
        Me.lb7ritsosLabel.UseMnemonic = False
        Me.ed7impenp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ed7impenp.Location = New System.Drawing.Point(212, 30)
        Me.ed7impenp.Name = "ed7impenp"
        Me.ed7impenp.NTSDbField = ""
        Me.ed7impenp.NTSFormat = "0"
        Me.ed7impenp.NTSForzaVisZoom = False
        Me.ed7impenp.NTSOldValue = ""
        Me.ed7impenp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ed7impenp.Properties.Appearance.Options.UseBackColor = True
        Me.ed7impenp.Properties.Appearance.Options.UseTextOptions = True
        Me.ed7impenp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ed7impenp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.ed7impenp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ed7impenp.Properties.AutoHeight = False
        Me.ed7impenp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.ed7impenp.Properties.MaxLength = 65536
        Me.ed7impenp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ed7impenp.Size = New System.Drawing.Size(112, 20)
        Me.ed7impenp.TabIndex = 52
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(668, 378)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.NTSContextMenu = Nothing
        Me.cmdOk.Size = New System.Drawing.Size(114, 22)
        Me.cmdOk.TabIndex = 74
        Me.cmdOk.Text = "&Conferma"
        Me.cmdIncassi.ImageText = ""
        Me.cmdIncassi.Location = New System.Drawing.Point(537, 378)
        Me.cmdIncassi.Name = "cmdIncassi"
        Me.cmdIncassi.NTSContextMenu = Nothing
        Me.cmdIncassi.Size = New System.Drawing.Size(110, 22)
        Me.cmdIncassi.TabIndex = 73
        Me.cmdIncassi.Text = "&Pagamenti collegati"
        Me.lbPagamentoLabel.AutoSize = True
        Me.lbPagamentoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbPagamentoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbPagamentoLabel.Location = New System.Drawing.Point(12, 387)
        Me.lbPagamentoLabel.Name = "lbPagamentoLabel"
        Me.lbPagamentoLabel.NTSDbField = ""
        Me.lbPagamentoLabel.Size = New System.Drawing.Size(79, 13)
        Me.lbPagamentoLabel.TabIndex = 75
        Me.lbPagamentoLabel.Text = "PAGAMENTO:"
        Me.lbPagamentoLabel.Tooltip = ""
        Me.lbPagamentoLabel.UseMnemonic = False
        Me.fmPagamento.AllowDrop = True
        Me.fmPagamento.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmPagamento.Appearance.Options.UseBackColor = True
        Me.fmPagamento.Controls.Add(Me.edRitpreperpag)
        Me.fmPagamento.Controls.Add(Me.edRitpreperpagLabel)
        Me.fmPagamento.Controls.Add(Me.edRitpreditpag)
        Me.fmPagamento.Controls.Add(Me.edRitpreditpagLabel)
        Me.fmPagamento.Controls.Add(Me.edImppag)
        Me.fmPagamento.Controls.Add(Me.edImppagLabel)
        Me.fmPagamento.Controls.Add(Me.edRitpag)
        Me.fmPagamento.Controls.Add(Me.edRitpagLabel)
        Me.fmPagamento.Controls.Add(Me.edDatPag)
        Me.fmPagamento.Controls.Add(Me.lbDatPagLabel)
        Me.fmPagamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmPagamento.Location = New System.Drawing.Point(6, 406)
        Me.fmPagamento.Name = "fmPagamento"
        Me.fmPagamento.ShowCaption = False
        Me.fmPagamento.Size = New System.Drawing.Size(772, 69)
        Me.fmPagamento.TabIndex = 76
        Me.edRitpreperpag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRitpreperpag.Enabled = False
        Me.edRitpreperpag.Location = New System.Drawing.Point(645, 33)
        Me.edRitpreperpag.Name = "edRitpreperpag"
        Me.edRitpreperpag.NTSDbField = ""
        Me.edRitpreperpag.NTSFormat = "0"
        Me.edRitpreperpag.NTSForzaVisZoom = False
        Me.edRitpreperpag.NTSOldValue = ""
        Me.edRitpreperpag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRitpreperpag.Properties.Appearance.Options.UseBackColor = True
        Me.edRitpreperpag.Properties.Appearance.Options.UseTextOptions = True
        Me.edRitpreperpag.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRitpreperpag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRitpreperpag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRitpreperpag.Properties.AutoHeight = False
        Me.edRitpreperpag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRitpreperpag.Properties.MaxLength = 65536
        Me.edRitpreperpag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRitpreperpag.Size = New System.Drawing.Size(112, 20)
        Me.edRitpreperpag.TabIndex = 67
        Me.edRitpreperpagLabel.AutoSize = True
        Me.edRitpreperpagLabel.BackColor = System.Drawing.Color.Transparent
        Me.edRitpreperpagLabel.Location = New System.Drawing.Point(488, 36)
        Me.edRitpreperpagLabel.Name = "edRitpreperpagLabel"
        Me.edRitpreperpagLabel.NTSDbField = ""
        Me.edRitpreperpagLabel.Size = New System.Drawing.Size(153, 13)
        Me.edRitpreperpagLabel.TabIndex = 66
        Me.edRitpreperpagLabel.Text = "Ritenuta prev. a carico percip."
        Me.edRitpreperpagLabel.Tooltip = ""
        Me.edRitpreperpagLabel.UseMnemonic = False
        Me.edRitpreditpag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRitpreditpag.Enabled = False
        Me.edRitpreditpag.Location = New System.Drawing.Point(645, 8)
        Me.edRitpreditpag.Name = "edRitpreditpag"
        Me.edRitpreditpag.NTSDbField = ""
        Me.edRitpreditpag.NTSFormat = "0"
        Me.edRitpreditpag.NTSForzaVisZoom = False
        Me.edRitpreditpag.NTSOldValue = ""
        Me.edRitpreditpag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRitpreditpag.Properties.Appearance.Options.UseBackColor = True
        Me.edRitpreditpag.Properties.Appearance.Options.UseTextOptions = True
        Me.edRitpreditpag.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRitpreditpag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRitpreditpag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRitpreditpag.Properties.AutoHeight = False
        Me.edRitpreditpag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRitpreditpag.Properties.MaxLength = 65536
        Me.edRitpreditpag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRitpreditpag.Size = New System.Drawing.Size(112, 20)
        Me.edRitpreditpag.TabIndex = 65
        Me.edRitpreditpagLabel.AutoSize = True
        Me.edRitpreditpagLabel.BackColor = System.Drawing.Color.Transparent
        Me.edRitpreditpagLabel.Location = New System.Drawing.Point(488, 11)
        Me.edRitpreditpagLabel.Name = "edRitpreditpagLabel"
        Me.edRitpreditpagLabel.NTSDbField = ""
        Me.edRitpreditpagLabel.Size = New System.Drawing.Size(142, 13)
        Me.edRitpreditpagLabel.TabIndex = 64
        Me.edRitpreditpagLabel.Text = "Ritenuta prev. a carico ditta"
        Me.edRitpreditpagLabel.Tooltip = ""
        Me.edRitpreditpagLabel.UseMnemonic = False
        Me.edImppag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edImppag.Enabled = False
        Me.edImppag.Location = New System.Drawing.Point(295, 33)
        Me.edImppag.Name = "edImppag"
        Me.edImppag.NTSDbField = ""
        Me.edImppag.NTSFormat = "0"
        Me.edImppag.NTSForzaVisZoom = False
        Me.edImppag.NTSOldValue = ""
        Me.edImppag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edImppag.Properties.Appearance.Options.UseBackColor = True
        Me.edImppag.Properties.Appearance.Options.UseTextOptions = True
        Me.edImppag.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edImppag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edImppag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edImppag.Properties.AutoHeight = False
        Me.edImppag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edImppag.Properties.MaxLength = 65536
        Me.edImppag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edImppag.Size = New System.Drawing.Size(112, 20)
        Me.edImppag.TabIndex = 63
        Me.edImppagLabel.AutoSize = True
        Me.edImppagLabel.BackColor = System.Drawing.Color.Transparent
        Me.edImppagLabel.Location = New System.Drawing.Point(208, 36)
        Me.edImppagLabel.Name = "edImppagLabel"
        Me.edImppagLabel.NTSDbField = ""
        Me.edImppagLabel.Size = New System.Drawing.Size(45, 13)
        Me.edImppagLabel.TabIndex = 62
        Me.edImppagLabel.Text = "Importo"
        Me.edImppagLabel.Tooltip = ""
        Me.edImppagLabel.UseMnemonic = False
        Me.edRitpag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRitpag.Enabled = False
        Me.edRitpag.Location = New System.Drawing.Point(295, 8)
        Me.edRitpag.Name = "edRitpag"
        Me.edRitpag.NTSDbField = ""
        Me.edRitpag.NTSFormat = "0"
        Me.edRitpag.NTSForzaVisZoom = False
        Me.edRitpag.NTSOldValue = ""
        Me.edRitpag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRitpag.Properties.Appearance.Options.UseBackColor = True
        Me.edRitpag.Properties.Appearance.Options.UseTextOptions = True
        Me.edRitpag.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRitpag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRitpag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRitpag.Properties.AutoHeight = False
        Me.edRitpag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edRitpag.Properties.MaxLength = 65536
        Me.edRitpag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRitpag.Size = New System.Drawing.Size(112, 20)
        Me.edRitpag.TabIndex = 61
        Me.edRitpagLabel.AutoSize = True
        Me.edRitpagLabel.BackColor = System.Drawing.Color.Transparent
        Me.edRitpagLabel.Location = New System.Drawing.Point(208, 11)
        Me.edRitpagLabel.Name = "edRitpagLabel"
        Me.edRitpagLabel.NTSDbField = ""
        Me.edRitpagLabel.Size = New System.Drawing.Size(81, 13)
        Me.edRitpagLabel.TabIndex = 28
        Me.edRitpagLabel.Text = "Ritenuta fiscale"
        Me.edRitpagLabel.Tooltip = ""
        Me.edRitpagLabel.UseMnemonic = False
        Me.edDatPag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDatPag.EditValue = "09/07/2006"
        Me.edDatPag.Location = New System.Drawing.Point(102, 8)
        Me.edDatPag.Name = "edDatPag"
        Me.edDatPag.NTSDbField = ""
        Me.edDatPag.NTSForzaVisZoom = False
        Me.edDatPag.NTSOldValue = "09/07/2006"
        Me.edDatPag.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDatPag.Properties.Appearance.Options.UseBackColor = True
        Me.edDatPag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDatPag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDatPag.Properties.AutoHeight = False
        Me.edDatPag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDatPag.Properties.MaxLength = 65536
        Me.edDatPag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDatPag.Size = New System.Drawing.Size(83, 20)
        Me.edDatPag.TabIndex = 27
        Me.lbDatPagLabel.AutoSize = True
        Me.lbDatPagLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDatPagLabel.Location = New System.Drawing.Point(9, 11)
        Me.lbDatPagLabel.Name = "lbDatPagLabel"
        Me.lbDatPagLabel.NTSDbField = ""
        Me.lbDatPagLabel.Size = New System.Drawing.Size(87, 13)
        Me.lbDatPagLabel.TabIndex = 26
        Me.lbDatPagLabel.Text = "Data pagamento"
        Me.lbDatPagLabel.Tooltip = ""
        Me.lbDatPagLabel.UseMnemonic = False
        Me.cmdRicalcola.ImageText = ""
        Me.cmdRicalcola.Location = New System.Drawing.Point(405, 378)
        Me.cmdRicalcola.Name = "cmdRicalcola"
        Me.cmdRicalcola.NTSContextMenu = Nothing
        Me.cmdRicalcola.Size = New System.Drawing.Size(114, 22)
        Me.cmdRicalcola.TabIndex = 77
        Me.cmdRicalcola.Text = "&Ricalcola totali"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(790, 478)
        Me.Controls.Add(Me.cmdRicalcola)
        Me.Controls.Add(Me.fmPagamento)
        Me.Controls.Add(Me.lbPagamentoLabel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdIncassi)
        Me.Controls.Add(Me.tsPeft)
        Me.Controls.Add(Me.lb7Cdtri)
        Me.Controls.Add(Me.ed7cdtri)
        Me.Controls.Add(Me.lb7cdtriLabel)
        Me.Controls.Add(Me.ed7annoc)
        Me.Controls.Add(Me.lb7annocLabel)
        Me.Controls.Add(Me.lbDatdoc)
        Me.Controls.Add(Me.lbDatdocLabel)
        Me.Controls.Add(Me.lbAlfdoc)
        Me.Controls.Add(Me.lbNumdoc)
        Me.Controls.Add(Me.lbFatturaLabel)
        Me.Controls.Add(Me.lbAnnpar)
        Me.Controls.Add(Me.lbAnnparLabel)
        Me.Controls.Add(Me.lbAlfpar)
        Me.Controls.Add(Me.lbNumpar)
        Me.Controls.Add(Me.lbPartitaLabel)
        Me.Controls.Add(Me.lbDescodtpco)
        Me.Controls.Add(Me.edCodtpco)
        Me.Controls.Add(Me.lbCodtpcoLabel)
        Me.Controls.Add(Me.lbProgr)
        Me.Controls.Add(Me.lbProgrLabel)
        Me.Controls.Add(Me.cb7tipo)
        Me.Controls.Add(Me.lb7tipoLabel)
        Me.Controls.Add(Me.lbDesconto)
        Me.Controls.Add(Me.lbConto)
        Me.Controls.Add(Me.lbContoLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGPEFT"
        Me.Text = "RITENUTE: GESTIONE FATTURE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb7tipo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCodtpco.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7annoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7cdtri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsPeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsPeft.ResumeLayout(False)
        Me.NtsTabPage1.ResumeLayout(False)
        CType(Me.pnCalcolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalcolo.ResumeLayout(False)
        CType(Me.pnDatiFattura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDatiFattura.ResumeLayout(False)
        Me.pnDatiFattura.PerformLayout()
        CType(Me.fmRegcg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRegcg.ResumeLayout(False)
        CType(Me.edNumregpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatregpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPrritenutper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPrritenutdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAltriprev.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edRitenut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7quopro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNettoimp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCompens.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7totfat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7noncon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNonsoggiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNonsogg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnPercentuali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPercentuali.ResumeLayout(False)
        Me.pnPercentuali.PerformLayout()
        CType(Me.edPercomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPerrite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPrpercomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7alicom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPrperritedit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPrperriteper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage2.ResumeLayout(False)
        CType(Me.pnAltrimporti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAltrimporti.ResumeLayout(False)
        CType(Me.pnAltrimportiDx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAltrimportiDx.ResumeLayout(False)
        CType(Me.fmGla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmGla.ResumeLayout(False)
        Me.fmGla.PerformLayout()
        CType(Me.ed7alipre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7imppre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7finatt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7inatt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb7codass.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmNotule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmNotule.ResumeLayout(False)
        Me.fmNotule.PerformLayout()
        CType(Me.ed7numnot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7alfnot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7datnot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckRicfatt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAvvparc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnAltrimportiSx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAltrimportiSx.ResumeLayout(False)
        Me.pnAltrimportiSx.PerformLayout()
        CType(Me.ed7ritpre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7impopr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7regsos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7ritsos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7regtra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7altsom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ed7impenp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmPagamento.ResumeLayout(False)
        Me.fmPagamento.PerformLayout()
        CType(Me.edRitpreperpag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edRitpreditpag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edImppag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edRitpag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDatPag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
