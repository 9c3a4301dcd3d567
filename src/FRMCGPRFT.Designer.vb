Partial Class FRMCGPRFT
    Inherits FRM__CHIL

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Public WithEvents lbTipork As NTSLabel
    Public WithEvents lbContoLabel As NTSLabel
    Public WithEvents lbConto As NTSLabel
    Public WithEvents lbTipassLabel As NTSLabel
    Public WithEvents lbTotdocLabel As NTSLabel
    Public WithEvents edIvaLabel As NTSLabel
    Public WithEvents lbSpeantLabel As NTSLabel
    Public WithEvents lbCompensoLabel As NTSLabel
    Public WithEvents edTipass As NTSTextBoxNum
    Public WithEvents edTotdoc As NTSTextBoxNum
    Public WithEvents edIva As NTSTextBoxNum
    Public WithEvents edSpeant As NTSTextBoxNum
    Public WithEvents edCompenso As NTSTextBoxNum
    Public WithEvents lbDescr As NTSLabel
    Public WithEvents lbEstremidocLabel As NTSLabel
    Public WithEvents lbDatdoc As NTSLabel
    Public WithEvents lbAlfdoc As NTSLabel
    Public WithEvents lbNumdoc As NTSLabel
    Public WithEvents lbTipass As NTSLabel
    Public WithEvents lbAnnoLabel As NTSLabel
    Public WithEvents edAnno As NTSTextBoxNum
    Public WithEvents lbImponLabel As NTSLabel
    Public WithEvents edImpon As NTSTextBoxNum
    Public WithEvents lbRitenutaLabel As NTSLabel
    Public WithEvents edRitenuta As NTSTextBoxNum
    Public WithEvents edTotincLabel As NTSLabel
    Public WithEvents edTotinc As NTSTextBoxNum
    Public WithEvents fmPagamenti As NTSGroupBox
    Public WithEvents lbDatIncLabel As NTSLabel
    Public WithEvents edImpTerzi As NTSTextBoxNum
    Public WithEvents lbImpTerziLabel As NTSLabel
    Public WithEvents edImporto As NTSTextBoxNum
    Public WithEvents lbImportoLabel As NTSLabel
    Public WithEvents lbDatInc As NTSLabel
    Public WithEvents lbDescCronLabel As NTSLabel
    Public WithEvents edDescCron As NTSTextBoxStr
    Public WithEvents edConcass As NTSTextBoxNum
    Public WithEvents edImpcasban As NTSTextBoxNum
    Public WithEvents lbConcassLabel As NTSLabel
    Public WithEvents lbImpcasbanLabel As NTSLabel
    Public WithEvents edPercImp As NTSTextBoxNum
    Public WithEvents edPercRit As NTSTextBoxNum
    Public WithEvents pnImporti As NTSPanel
    Public WithEvents pnFunzioni As NTSPanel
    Public WithEvents cmdOk As NTSButton
    Public WithEvents cmdIncassi As NTSButton
    Public WithEvents cmdHelp As NTSButton
    Public WithEvents lbFtReg As NTSLabel
    Public WithEvents lbTiporkLabel As NTSLabel

    Overridable Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGPRFT))
        Me.lbTiporkLabel = New SytaVan.NTSLabel()
        Me.lbTipork = New SytaVan.NTSLabel()
        Me.lbContoLabel = New SytaVan.NTSLabel()
        Me.lbConto = New SytaVan.NTSLabel()
        Me.lbTipassLabel = New SytaVan.NTSLabel()
        Me.lbTotdocLabel = New SytaVan.NTSLabel()
        Me.edIvaLabel = New SytaVan.NTSLabel()
        Me.lbSpeantLabel = New SytaVan.NTSLabel()
        Me.lbCompensoLabel = New SytaVan.NTSLabel()
        Me.edTipass = New SytaVan.NTSTextBoxNum()
        Me.edTotdoc = New SytaVan.NTSTextBoxNum()
        Me.edIva = New SytaVan.NTSTextBoxNum()
        Me.edSpeant = New SytaVan.NTSTextBoxNum()
        Me.edCompenso = New SytaVan.NTSTextBoxNum()
        Me.lbDescr = New SytaVan.NTSLabel()
        Me.lbEstremidocLabel = New SytaVan.NTSLabel()
        Me.lbDatdoc = New SytaVan.NTSLabel()
        Me.lbAlfdoc = New SytaVan.NTSLabel()
        Me.lbNumdoc = New SytaVan.NTSLabel()
        Me.lbTipass = New SytaVan.NTSLabel()
        Me.lbAnnoLabel = New SytaVan.NTSLabel()
        Me.edAnno = New SytaVan.NTSTextBoxNum()
        Me.lbImponLabel = New SytaVan.NTSLabel()
        Me.edImpon = New SytaVan.NTSTextBoxNum()
        Me.lbRitenutaLabel = New SytaVan.NTSLabel()
        Me.edRitenuta = New SytaVan.NTSTextBoxNum()
        Me.edTotincLabel = New SytaVan.NTSLabel()
        Me.edTotinc = New SytaVan.NTSTextBoxNum()
        Me.fmPagamenti = New SytaVan.NTSGroupBox()
        Me.lbDescCronLabel = New SytaVan.NTSLabel()
        Me.edDescCron = New SytaVan.NTSTextBoxStr()
        Me.edConcass = New SytaVan.NTSTextBoxNum()
        Me.edImpcasban = New SytaVan.NTSTextBoxNum()
        Me.lbConcassLabel = New SytaVan.NTSLabel()
        Me.lbImpcasbanLabel = New SytaVan.NTSLabel()
        Me.edImpTerzi = New SytaVan.NTSTextBoxNum()
        Me.lbImpTerziLabel = New SytaVan.NTSLabel()
        Me.edImporto = New SytaVan.NTSTextBoxNum()
        Me.lbImportoLabel = New SytaVan.NTSLabel()
        Me.lbDatInc = New SytaVan.NTSLabel()
        Me.lbDatIncLabel = New SytaVan.NTSLabel()
        Me.edPercImp = New SytaVan.NTSTextBoxNum()
        Me.edPercRit = New SytaVan.NTSTextBoxNum()
        Me.pnImporti = New SytaVan.NTSPanel()
        Me.pnFunzioni = New SytaVan.NTSPanel()
        Me.cmdOk = New SytaVan.NTSButton()
        Me.cmdIncassi = New SytaVan.NTSButton()
        Me.cmdHelp = New SytaVan.NTSButton()
        Me.lbFtReg = New SytaVan.NTSLabel()
        CType(Me.edTipass.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edSpeant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCompenso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edImpon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRitenuta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotinc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmPagamenti.SuspendLayout()
        CType(Me.edDescCron.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConcass.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edImpcasban.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edImpTerzi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edImporto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPercImp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPercRit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnImporti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnImporti.SuspendLayout()
        CType(Me.pnFunzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFunzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Image = CType(resources.GetObject("frmPopup.Appearance.Image"), System.Drawing.Image)
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        Me.frmPopup.ClientSize = New System.Drawing.Size(77, 21)
        '
        'lbTiporkLabel
        '
        Me.lbTiporkLabel.AutoSize = True
        Me.lbTiporkLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbTiporkLabel.Location = New System.Drawing.Point(3, 9)
        Me.lbTiporkLabel.Name = "lbTiporkLabel"
        Me.lbTiporkLabel.NTSDbField = ""
        Me.lbTiporkLabel.Size = New System.Drawing.Size(82, 13)
        Me.lbTiporkLabel.TabIndex = 0
        Me.lbTiporkLabel.Text = "Tipo movimento"
        '
        'lbTipork
        '
        Me.lbTipork.BackColor = System.Drawing.Color.Transparent
        Me.lbTipork.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTipork.Location = New System.Drawing.Point(102, 8)
        Me.lbTipork.Name = "lbTipork"
        Me.lbTipork.NTSDbField = ""
        Me.lbTipork.Size = New System.Drawing.Size(191, 20)
        Me.lbTipork.TabIndex = 1
        '
        'lbContoLabel
        '
        Me.lbContoLabel.AutoSize = True
        Me.lbContoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbContoLabel.Location = New System.Drawing.Point(3, 34)
        Me.lbContoLabel.Name = "lbContoLabel"
        Me.lbContoLabel.NTSDbField = ""
        Me.lbContoLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbContoLabel.TabIndex = 2
        Me.lbContoLabel.Text = "Cliente/fornitore"
        '
        'lbConto
        '
        Me.lbConto.BackColor = System.Drawing.Color.Transparent
        Me.lbConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbConto.Location = New System.Drawing.Point(102, 33)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.Size = New System.Drawing.Size(88, 20)
        Me.lbConto.TabIndex = 3
        Me.lbConto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbTipassLabel
        '
        Me.lbTipassLabel.AutoSize = True
        Me.lbTipassLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbTipassLabel.Location = New System.Drawing.Point(3, 74)
        Me.lbTipassLabel.Name = "lbTipassLabel"
        Me.lbTipassLabel.NTSDbField = ""
        Me.lbTipassLabel.Size = New System.Drawing.Size(108, 13)
        Me.lbTipassLabel.TabIndex = 4
        Me.lbTipassLabel.Text = "Tipo assogettamento"
        '
        'lbTotdocLabel
        '
        Me.lbTotdocLabel.AutoSize = True
        Me.lbTotdocLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbTotdocLabel.Location = New System.Drawing.Point(0, 1)
        Me.lbTotdocLabel.Name = "lbTotdocLabel"
        Me.lbTotdocLabel.NTSDbField = ""
        Me.lbTotdocLabel.Size = New System.Drawing.Size(93, 13)
        Me.lbTotdocLabel.TabIndex = 5
        Me.lbTotdocLabel.Text = "Totale documento"
        '
        'edIvaLabel
        '
        Me.edIvaLabel.AutoSize = True
        Me.edIvaLabel.BackColor = System.Drawing.Color.Transparent
        Me.edIvaLabel.Location = New System.Drawing.Point(0, 25)
        Me.edIvaLabel.Name = "edIvaLabel"
        Me.edIvaLabel.NTSDbField = ""
        Me.edIvaLabel.Size = New System.Drawing.Size(23, 13)
        Me.edIvaLabel.TabIndex = 6
        Me.edIvaLabel.Text = "Iva"
        '
        'lbSpeantLabel
        '
        Me.lbSpeantLabel.AutoSize = True
        Me.lbSpeantLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbSpeantLabel.Location = New System.Drawing.Point(0, 49)
        Me.lbSpeantLabel.Name = "lbSpeantLabel"
        Me.lbSpeantLabel.NTSDbField = ""
        Me.lbSpeantLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbSpeantLabel.TabIndex = 7
        Me.lbSpeantLabel.Text = "Spese anticipate"
        '
        'lbCompensoLabel
        '
        Me.lbCompensoLabel.AutoSize = True
        Me.lbCompensoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbCompensoLabel.Location = New System.Drawing.Point(0, 76)
        Me.lbCompensoLabel.Name = "lbCompensoLabel"
        Me.lbCompensoLabel.NTSDbField = ""
        Me.lbCompensoLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbCompensoLabel.TabIndex = 8
        Me.lbCompensoLabel.Text = "Compenso netto"
        '
        'edTipass
        '
        Me.edTipass.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTipass.Location = New System.Drawing.Point(136, 71)
        Me.edTipass.Name = "edTipass"
        Me.edTipass.NTSDbField = ""
        Me.edTipass.NTSFormat = "0"
        Me.edTipass.NTSForzaVisZoom = False
        Me.edTipass.NTSOldValue = ""
        Me.edTipass.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTipass.Properties.Appearance.Options.UseBackColor = True
        Me.edTipass.Properties.Appearance.Options.UseTextOptions = True
        Me.edTipass.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTipass.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edTipass.Properties.MaxLength = 65536
        Me.edTipass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTipass.Size = New System.Drawing.Size(54, 20)
        Me.edTipass.TabIndex = 9
        '
        'edTotdoc
        '
        Me.edTotdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotdoc.Enabled = False
        Me.edTotdoc.Location = New System.Drawing.Point(133, 0)
        Me.edTotdoc.Name = "edTotdoc"
        Me.edTotdoc.NTSDbField = ""
        Me.edTotdoc.NTSFormat = "0"
        Me.edTotdoc.NTSForzaVisZoom = False
        Me.edTotdoc.NTSOldValue = ""
        Me.edTotdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTotdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edTotdoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotdoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotdoc.Properties.MaxLength = 65536
        Me.edTotdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotdoc.Size = New System.Drawing.Size(173, 20)
        Me.edTotdoc.TabIndex = 10
        '
        'edIva
        '
        Me.edIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIva.Enabled = False
        Me.edIva.Location = New System.Drawing.Point(133, 24)
        Me.edIva.Name = "edIva"
        Me.edIva.NTSDbField = ""
        Me.edIva.NTSFormat = "0"
        Me.edIva.NTSForzaVisZoom = False
        Me.edIva.NTSOldValue = ""
        Me.edIva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edIva.Properties.Appearance.Options.UseBackColor = True
        Me.edIva.Properties.Appearance.Options.UseTextOptions = True
        Me.edIva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edIva.Properties.MaxLength = 65536
        Me.edIva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIva.Size = New System.Drawing.Size(173, 20)
        Me.edIva.TabIndex = 11
        '
        'edSpeant
        '
        Me.edSpeant.Cursor = System.Windows.Forms.Cursors.Default
        Me.edSpeant.Location = New System.Drawing.Point(133, 47)
        Me.edSpeant.Name = "edSpeant"
        Me.edSpeant.NTSDbField = ""
        Me.edSpeant.NTSFormat = "0"
        Me.edSpeant.NTSForzaVisZoom = False
        Me.edSpeant.NTSOldValue = ""
        Me.edSpeant.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edSpeant.Properties.Appearance.Options.UseBackColor = True
        Me.edSpeant.Properties.Appearance.Options.UseTextOptions = True
        Me.edSpeant.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edSpeant.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edSpeant.Properties.MaxLength = 65536
        Me.edSpeant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edSpeant.Size = New System.Drawing.Size(173, 20)
        Me.edSpeant.TabIndex = 12
        '
        'edCompenso
        '
        Me.edCompenso.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCompenso.Location = New System.Drawing.Point(133, 73)
        Me.edCompenso.Name = "edCompenso"
        Me.edCompenso.NTSDbField = ""
        Me.edCompenso.NTSFormat = "0"
        Me.edCompenso.NTSForzaVisZoom = False
        Me.edCompenso.NTSOldValue = ""
        Me.edCompenso.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCompenso.Properties.Appearance.Options.UseBackColor = True
        Me.edCompenso.Properties.Appearance.Options.UseTextOptions = True
        Me.edCompenso.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCompenso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCompenso.Properties.MaxLength = 65536
        Me.edCompenso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCompenso.Size = New System.Drawing.Size(173, 20)
        Me.edCompenso.TabIndex = 13
        '
        'lbDescr
        '
        Me.lbDescr.BackColor = System.Drawing.Color.Transparent
        Me.lbDescr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDescr.Location = New System.Drawing.Point(196, 33)
        Me.lbDescr.Name = "lbDescr"
        Me.lbDescr.NTSDbField = ""
        Me.lbDescr.Size = New System.Drawing.Size(378, 20)
        Me.lbDescr.TabIndex = 14
        '
        'lbEstremidocLabel
        '
        Me.lbEstremidocLabel.AutoSize = True
        Me.lbEstremidocLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbEstremidocLabel.Location = New System.Drawing.Point(299, 9)
        Me.lbEstremidocLabel.Name = "lbEstremidocLabel"
        Me.lbEstremidocLabel.NTSDbField = ""
        Me.lbEstremidocLabel.Size = New System.Drawing.Size(96, 13)
        Me.lbEstremidocLabel.TabIndex = 15
        Me.lbEstremidocLabel.Text = "Doc: Data/serie/n."
        '
        'lbDatdoc
        '
        Me.lbDatdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbDatdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDatdoc.Location = New System.Drawing.Point(401, 8)
        Me.lbDatdoc.Name = "lbDatdoc"
        Me.lbDatdoc.NTSDbField = ""
        Me.lbDatdoc.Size = New System.Drawing.Size(75, 20)
        Me.lbDatdoc.TabIndex = 16
        '
        'lbAlfdoc
        '
        Me.lbAlfdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbAlfdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbAlfdoc.Location = New System.Drawing.Point(482, 8)
        Me.lbAlfdoc.Name = "lbAlfdoc"
        Me.lbAlfdoc.NTSDbField = ""
        Me.lbAlfdoc.Size = New System.Drawing.Size(22, 20)
        Me.lbAlfdoc.TabIndex = 17
        '
        'lbNumdoc
        '
        Me.lbNumdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbNumdoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbNumdoc.Location = New System.Drawing.Point(510, 9)
        Me.lbNumdoc.Name = "lbNumdoc"
        Me.lbNumdoc.NTSDbField = ""
        Me.lbNumdoc.Size = New System.Drawing.Size(64, 20)
        Me.lbNumdoc.TabIndex = 18
        Me.lbNumdoc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbTipass
        '
        Me.lbTipass.BackColor = System.Drawing.Color.Transparent
        Me.lbTipass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTipass.Location = New System.Drawing.Point(196, 71)
        Me.lbTipass.Name = "lbTipass"
        Me.lbTipass.NTSDbField = ""
        Me.lbTipass.Size = New System.Drawing.Size(208, 20)
        Me.lbTipass.TabIndex = 19
        '
        'lbAnnoLabel
        '
        Me.lbAnnoLabel.AutoSize = True
        Me.lbAnnoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbAnnoLabel.Location = New System.Drawing.Point(429, 74)
        Me.lbAnnoLabel.Name = "lbAnnoLabel"
        Me.lbAnnoLabel.NTSDbField = ""
        Me.lbAnnoLabel.Size = New System.Drawing.Size(75, 13)
        Me.lbAnnoLabel.TabIndex = 20
        Me.lbAnnoLabel.Text = "Anno di comp."
        '
        'edAnno
        '
        Me.edAnno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnno.Location = New System.Drawing.Point(510, 71)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.NTSDbField = ""
        Me.edAnno.NTSFormat = "0"
        Me.edAnno.NTSForzaVisZoom = False
        Me.edAnno.NTSOldValue = ""
        Me.edAnno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnno.Properties.Appearance.Options.UseBackColor = True
        Me.edAnno.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAnno.Properties.MaxLength = 65536
        Me.edAnno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnno.Size = New System.Drawing.Size(64, 20)
        Me.edAnno.TabIndex = 21
        '
        'lbImponLabel
        '
        Me.lbImponLabel.AutoSize = True
        Me.lbImponLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbImponLabel.Location = New System.Drawing.Point(0, 97)
        Me.lbImponLabel.Name = "lbImponLabel"
        Me.lbImponLabel.NTSDbField = ""
        Me.lbImponLabel.Size = New System.Drawing.Size(96, 13)
        Me.lbImponLabel.TabIndex = 22
        Me.lbImponLabel.Text = "Imponibile ritenuta"
        '
        'edImpon
        '
        Me.edImpon.Cursor = System.Windows.Forms.Cursors.Default
        Me.edImpon.Enabled = False
        Me.edImpon.Location = New System.Drawing.Point(188, 96)
        Me.edImpon.Name = "edImpon"
        Me.edImpon.NTSDbField = ""
        Me.edImpon.NTSFormat = "0"
        Me.edImpon.NTSForzaVisZoom = False
        Me.edImpon.NTSOldValue = ""
        Me.edImpon.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edImpon.Properties.Appearance.Options.UseBackColor = True
        Me.edImpon.Properties.Appearance.Options.UseTextOptions = True
        Me.edImpon.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edImpon.Properties.MaxLength = 65536
        Me.edImpon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edImpon.Size = New System.Drawing.Size(118, 20)
        Me.edImpon.TabIndex = 23
        '
        'lbRitenutaLabel
        '
        Me.lbRitenutaLabel.AutoSize = True
        Me.lbRitenutaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbRitenutaLabel.Location = New System.Drawing.Point(0, 122)
        Me.lbRitenutaLabel.Name = "lbRitenutaLabel"
        Me.lbRitenutaLabel.NTSDbField = ""
        Me.lbRitenutaLabel.Size = New System.Drawing.Size(100, 13)
        Me.lbRitenutaLabel.TabIndex = 24
        Me.lbRitenutaLabel.Text = "Ritenuta (% - imp.)"
        '
        'edRitenuta
        '
        Me.edRitenuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRitenuta.Location = New System.Drawing.Point(188, 119)
        Me.edRitenuta.Name = "edRitenuta"
        Me.edRitenuta.NTSDbField = ""
        Me.edRitenuta.NTSFormat = "0"
        Me.edRitenuta.NTSForzaVisZoom = False
        Me.edRitenuta.NTSOldValue = ""
        Me.edRitenuta.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRitenuta.Properties.Appearance.Options.UseBackColor = True
        Me.edRitenuta.Properties.Appearance.Options.UseTextOptions = True
        Me.edRitenuta.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edRitenuta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edRitenuta.Properties.MaxLength = 65536
        Me.edRitenuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRitenuta.Size = New System.Drawing.Size(118, 20)
        Me.edRitenuta.TabIndex = 25
        '
        'edTotincLabel
        '
        Me.edTotincLabel.AutoSize = True
        Me.edTotincLabel.BackColor = System.Drawing.Color.Transparent
        Me.edTotincLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.edTotincLabel.Location = New System.Drawing.Point(0, 143)
        Me.edTotincLabel.Name = "edTotincLabel"
        Me.edTotincLabel.NTSDbField = ""
        Me.edTotincLabel.Size = New System.Drawing.Size(130, 13)
        Me.edTotincLabel.TabIndex = 26
        Me.edTotincLabel.Text = "Totale da Inc/Pag -->"
        '
        'edTotinc
        '
        Me.edTotinc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTotinc.Enabled = False
        Me.edTotinc.Location = New System.Drawing.Point(133, 142)
        Me.edTotinc.Name = "edTotinc"
        Me.edTotinc.NTSDbField = ""
        Me.edTotinc.NTSFormat = "0"
        Me.edTotinc.NTSForzaVisZoom = False
        Me.edTotinc.NTSOldValue = ""
        Me.edTotinc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTotinc.Properties.Appearance.Options.UseBackColor = True
        Me.edTotinc.Properties.Appearance.Options.UseTextOptions = True
        Me.edTotinc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edTotinc.Properties.MaxLength = 65536
        Me.edTotinc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTotinc.Size = New System.Drawing.Size(173, 20)
        Me.edTotinc.TabIndex = 27
        '
        'fmPagamenti
        '
        Me.fmPagamenti.AllowDrop = True
        Me.fmPagamenti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmPagamenti.Appearance.Options.UseBackColor = True
        Me.fmPagamenti.Controls.Add(Me.lbDescCronLabel)
        Me.fmPagamenti.Controls.Add(Me.edDescCron)
        Me.fmPagamenti.Controls.Add(Me.edConcass)
        Me.fmPagamenti.Controls.Add(Me.edImpcasban)
        Me.fmPagamenti.Controls.Add(Me.lbConcassLabel)
        Me.fmPagamenti.Controls.Add(Me.lbImpcasbanLabel)
        Me.fmPagamenti.Controls.Add(Me.edImpTerzi)
        Me.fmPagamenti.Controls.Add(Me.lbImpTerziLabel)
        Me.fmPagamenti.Controls.Add(Me.edImporto)
        Me.fmPagamenti.Controls.Add(Me.lbImportoLabel)
        Me.fmPagamenti.Controls.Add(Me.lbDatInc)
        Me.fmPagamenti.Controls.Add(Me.lbDatIncLabel)
        Me.fmPagamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmPagamenti.Location = New System.Drawing.Point(3, 267)
        Me.fmPagamenti.Name = "fmPagamenti"
        Me.fmPagamenti.Size = New System.Drawing.Size(570, 123)
        Me.fmPagamenti.TabIndex = 28
        Me.fmPagamenti.Text = "Incassi/pagamenti/storni"
        '
        'lbDescCronLabel
        '
        Me.lbDescCronLabel.AutoSize = True
        Me.lbDescCronLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDescCronLabel.Location = New System.Drawing.Point(260, 79)
        Me.lbDescCronLabel.Name = "lbDescCronLabel"
        Me.lbDescCronLabel.NTSDbField = ""
        Me.lbDescCronLabel.Size = New System.Drawing.Size(177, 13)
        Me.lbDescCronLabel.TabIndex = 27
        Me.lbDescCronLabel.Text = "Descrizione per registro cronologico"
        '
        'edDescCron
        '
        Me.edDescCron.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescCron.Location = New System.Drawing.Point(263, 95)
        Me.edDescCron.Name = "edDescCron"
        Me.edDescCron.NTSDbField = ""
        Me.edDescCron.NTSForzaVisZoom = False
        Me.edDescCron.NTSOldValue = ""
        Me.edDescCron.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescCron.Properties.Appearance.Options.UseBackColor = True
        Me.edDescCron.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDescCron.Properties.MaxLength = 65536
        Me.edDescCron.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescCron.Size = New System.Drawing.Size(301, 20)
        Me.edDescCron.TabIndex = 26
        '
        'edConcass
        '
        Me.edConcass.Cursor = System.Windows.Forms.Cursors.Default
        Me.edConcass.Location = New System.Drawing.Point(134, 95)
        Me.edConcass.Name = "edConcass"
        Me.edConcass.NTSDbField = ""
        Me.edConcass.NTSFormat = "0"
        Me.edConcass.NTSForzaVisZoom = False
        Me.edConcass.NTSOldValue = ""
        Me.edConcass.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edConcass.Properties.Appearance.Options.UseBackColor = True
        Me.edConcass.Properties.Appearance.Options.UseTextOptions = True
        Me.edConcass.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edConcass.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edConcass.Properties.MaxLength = 65536
        Me.edConcass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edConcass.Size = New System.Drawing.Size(123, 20)
        Me.edConcass.TabIndex = 25
        '
        'edImpcasban
        '
        Me.edImpcasban.Cursor = System.Windows.Forms.Cursors.Default
        Me.edImpcasban.Location = New System.Drawing.Point(8, 95)
        Me.edImpcasban.Name = "edImpcasban"
        Me.edImpcasban.NTSDbField = ""
        Me.edImpcasban.NTSFormat = "0"
        Me.edImpcasban.NTSForzaVisZoom = False
        Me.edImpcasban.NTSOldValue = ""
        Me.edImpcasban.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edImpcasban.Properties.Appearance.Options.UseBackColor = True
        Me.edImpcasban.Properties.Appearance.Options.UseTextOptions = True
        Me.edImpcasban.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edImpcasban.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edImpcasban.Properties.MaxLength = 65536
        Me.edImpcasban.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edImpcasban.Size = New System.Drawing.Size(123, 20)
        Me.edImpcasban.TabIndex = 24
        '
        'lbConcassLabel
        '
        Me.lbConcassLabel.AutoSize = True
        Me.lbConcassLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbConcassLabel.Location = New System.Drawing.Point(131, 79)
        Me.lbConcassLabel.Name = "lbConcassLabel"
        Me.lbConcassLabel.NTSDbField = ""
        Me.lbConcassLabel.Size = New System.Drawing.Size(128, 13)
        Me.lbConcassLabel.TabIndex = 23
        Me.lbConcassLabel.Text = "Conto cassa/banca/contr"
        '
        'lbImpcasbanLabel
        '
        Me.lbImpcasbanLabel.AutoSize = True
        Me.lbImpcasbanLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbImpcasbanLabel.Location = New System.Drawing.Point(5, 79)
        Me.lbImpcasbanLabel.Name = "lbImpcasbanLabel"
        Me.lbImpcasbanLabel.NTSDbField = ""
        Me.lbImpcasbanLabel.Size = New System.Drawing.Size(108, 13)
        Me.lbImpcasbanLabel.TabIndex = 22
        Me.lbImpcasbanLabel.Text = "Importo cassa/banca"
        '
        'edImpTerzi
        '
        Me.edImpTerzi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edImpTerzi.Location = New System.Drawing.Point(442, 51)
        Me.edImpTerzi.Name = "edImpTerzi"
        Me.edImpTerzi.NTSDbField = ""
        Me.edImpTerzi.NTSFormat = "0"
        Me.edImpTerzi.NTSForzaVisZoom = False
        Me.edImpTerzi.NTSOldValue = ""
        Me.edImpTerzi.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edImpTerzi.Properties.Appearance.Options.UseBackColor = True
        Me.edImpTerzi.Properties.Appearance.Options.UseTextOptions = True
        Me.edImpTerzi.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edImpTerzi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edImpTerzi.Properties.MaxLength = 65536
        Me.edImpTerzi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edImpTerzi.Size = New System.Drawing.Size(123, 20)
        Me.edImpTerzi.TabIndex = 21
        '
        'lbImpTerziLabel
        '
        Me.lbImpTerziLabel.AutoSize = True
        Me.lbImpTerziLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbImpTerziLabel.Location = New System.Drawing.Point(5, 54)
        Me.lbImpTerziLabel.Name = "lbImpTerziLabel"
        Me.lbImpTerziLabel.NTSDbField = ""
        Me.lbImpTerziLabel.Size = New System.Drawing.Size(431, 13)
        Me.lbImpTerziLabel.TabIndex = 20
        Me.lbImpTerziLabel.Text = "Importo da indicare nella colonna c/o Terzi (o spese anticipate)  solo per reg. c" & _
            "ronologico"
        '
        'edImporto
        '
        Me.edImporto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edImporto.Enabled = False
        Me.edImporto.Location = New System.Drawing.Point(442, 28)
        Me.edImporto.Name = "edImporto"
        Me.edImporto.NTSDbField = ""
        Me.edImporto.NTSFormat = "0"
        Me.edImporto.NTSForzaVisZoom = False
        Me.edImporto.NTSOldValue = ""
        Me.edImporto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edImporto.Properties.Appearance.Options.UseBackColor = True
        Me.edImporto.Properties.Appearance.Options.UseTextOptions = True
        Me.edImporto.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edImporto.Properties.MaxLength = 65536
        Me.edImporto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edImporto.Size = New System.Drawing.Size(123, 20)
        Me.edImporto.TabIndex = 19
        '
        'lbImportoLabel
        '
        Me.lbImportoLabel.AutoSize = True
        Me.lbImportoLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbImportoLabel.Location = New System.Drawing.Point(305, 29)
        Me.lbImportoLabel.Name = "lbImportoLabel"
        Me.lbImportoLabel.NTSDbField = ""
        Me.lbImportoLabel.Size = New System.Drawing.Size(131, 13)
        Me.lbImportoLabel.TabIndex = 18
        Me.lbImportoLabel.Text = "Importo incassato/pagato"
        '
        'lbDatInc
        '
        Me.lbDatInc.BackColor = System.Drawing.Color.Transparent
        Me.lbDatInc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDatInc.Location = New System.Drawing.Point(99, 28)
        Me.lbDatInc.Name = "lbDatInc"
        Me.lbDatInc.NTSDbField = ""
        Me.lbDatInc.Size = New System.Drawing.Size(88, 20)
        Me.lbDatInc.TabIndex = 17
        '
        'lbDatIncLabel
        '
        Me.lbDatIncLabel.AutoSize = True
        Me.lbDatIncLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDatIncLabel.Location = New System.Drawing.Point(5, 29)
        Me.lbDatIncLabel.Name = "lbDatIncLabel"
        Me.lbDatIncLabel.NTSDbField = ""
        Me.lbDatIncLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbDatIncLabel.TabIndex = 16
        Me.lbDatIncLabel.Text = "Data operazione"
        '
        'edPercImp
        '
        Me.edPercImp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPercImp.Enabled = False
        Me.edPercImp.Location = New System.Drawing.Point(133, 96)
        Me.edPercImp.Name = "edPercImp"
        Me.edPercImp.NTSDbField = ""
        Me.edPercImp.NTSFormat = "0"
        Me.edPercImp.NTSForzaVisZoom = False
        Me.edPercImp.NTSOldValue = ""
        Me.edPercImp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPercImp.Properties.Appearance.Options.UseBackColor = True
        Me.edPercImp.Properties.Appearance.Options.UseTextOptions = True
        Me.edPercImp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPercImp.Properties.MaxLength = 65536
        Me.edPercImp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPercImp.Size = New System.Drawing.Size(49, 20)
        Me.edPercImp.TabIndex = 29
        '
        'edPercRit
        '
        Me.edPercRit.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPercRit.Enabled = False
        Me.edPercRit.Location = New System.Drawing.Point(133, 119)
        Me.edPercRit.Name = "edPercRit"
        Me.edPercRit.NTSDbField = ""
        Me.edPercRit.NTSFormat = "0"
        Me.edPercRit.NTSForzaVisZoom = False
        Me.edPercRit.NTSOldValue = ""
        Me.edPercRit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPercRit.Properties.Appearance.Options.UseBackColor = True
        Me.edPercRit.Properties.Appearance.Options.UseTextOptions = True
        Me.edPercRit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edPercRit.Properties.MaxLength = 65536
        Me.edPercRit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPercRit.Size = New System.Drawing.Size(49, 20)
        Me.edPercRit.TabIndex = 30
        '
        'pnImporti
        '
        Me.pnImporti.AllowDrop = True
        Me.pnImporti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnImporti.Appearance.Options.UseBackColor = True
        Me.pnImporti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnImporti.Controls.Add(Me.lbTotdocLabel)
        Me.pnImporti.Controls.Add(Me.edPercRit)
        Me.pnImporti.Controls.Add(Me.edIvaLabel)
        Me.pnImporti.Controls.Add(Me.edPercImp)
        Me.pnImporti.Controls.Add(Me.lbSpeantLabel)
        Me.pnImporti.Controls.Add(Me.lbCompensoLabel)
        Me.pnImporti.Controls.Add(Me.edTotinc)
        Me.pnImporti.Controls.Add(Me.edTotdoc)
        Me.pnImporti.Controls.Add(Me.edTotincLabel)
        Me.pnImporti.Controls.Add(Me.edIva)
        Me.pnImporti.Controls.Add(Me.edRitenuta)
        Me.pnImporti.Controls.Add(Me.edSpeant)
        Me.pnImporti.Controls.Add(Me.lbRitenutaLabel)
        Me.pnImporti.Controls.Add(Me.edCompenso)
        Me.pnImporti.Controls.Add(Me.edImpon)
        Me.pnImporti.Controls.Add(Me.lbImponLabel)
        Me.pnImporti.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnImporti.Location = New System.Drawing.Point(63, 97)
        Me.pnImporti.Name = "pnImporti"
        Me.pnImporti.Size = New System.Drawing.Size(309, 167)
        Me.pnImporti.TabIndex = 31
        Me.pnImporti.Text = "NtsPanel1"
        '
        'pnFunzioni
        '
        Me.pnFunzioni.AllowDrop = True
        Me.pnFunzioni.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFunzioni.Appearance.Options.UseBackColor = True
        Me.pnFunzioni.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFunzioni.Controls.Add(Me.cmdOk)
        Me.pnFunzioni.Controls.Add(Me.cmdIncassi)
        Me.pnFunzioni.Controls.Add(Me.cmdHelp)
        Me.pnFunzioni.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFunzioni.Location = New System.Drawing.Point(466, 144)
        Me.pnFunzioni.Name = "pnFunzioni"
        Me.pnFunzioni.Size = New System.Drawing.Size(102, 120)
        Me.pnFunzioni.TabIndex = 32
        Me.pnFunzioni.Text = "NtsPanel1"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(2, 26)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(97, 22)
        Me.cmdOk.TabIndex = 72
        Me.cmdOk.Text = "&Conferma"
        '
        'cmdIncassi
        '
        Me.cmdIncassi.Location = New System.Drawing.Point(2, 50)
        Me.cmdIncassi.Name = "cmdIncassi"
        Me.cmdIncassi.Size = New System.Drawing.Size(97, 22)
        Me.cmdIncassi.TabIndex = 71
        Me.cmdIncassi.Text = "&Incassi collegati"
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(2, 95)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(97, 22)
        Me.cmdHelp.TabIndex = 70
        Me.cmdHelp.Text = "&Help"
        '
        'lbFtReg
        '
        Me.lbFtReg.AutoSize = True
        Me.lbFtReg.BackColor = System.Drawing.Color.Transparent
        Me.lbFtReg.Location = New System.Drawing.Point(429, 55)
        Me.lbFtReg.Name = "lbFtReg"
        Me.lbFtReg.NTSDbField = ""
        Me.lbFtReg.Size = New System.Drawing.Size(115, 13)
        Me.lbFtReg.TabIndex = 33
        Me.lbFtReg.Text = "Reg. 132 del 10/07/07"
        '
        'FRMCGPRFT
        '
        Me.ClientSize = New System.Drawing.Size(579, 396)
        Me.Controls.Add(Me.lbFtReg)
        Me.Controls.Add(Me.pnFunzioni)
        Me.Controls.Add(Me.pnImporti)
        Me.Controls.Add(Me.fmPagamenti)
        Me.Controls.Add(Me.edAnno)
        Me.Controls.Add(Me.lbAnnoLabel)
        Me.Controls.Add(Me.lbTipass)
        Me.Controls.Add(Me.lbNumdoc)
        Me.Controls.Add(Me.lbAlfdoc)
        Me.Controls.Add(Me.lbDatdoc)
        Me.Controls.Add(Me.lbEstremidocLabel)
        Me.Controls.Add(Me.lbDescr)
        Me.Controls.Add(Me.edTipass)
        Me.Controls.Add(Me.lbTipassLabel)
        Me.Controls.Add(Me.lbConto)
        Me.Controls.Add(Me.lbContoLabel)
        Me.Controls.Add(Me.lbTipork)
        Me.Controls.Add(Me.lbTiporkLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMCGPRFT"
        Me.Text = "Professionisti: gestione fatture"
        CType(Me.edTipass.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edSpeant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCompenso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edImpon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edRitenuta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTotinc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmPagamenti.ResumeLayout(False)
        Me.fmPagamenti.PerformLayout()
        CType(Me.edDescCron.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edConcass.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edImpcasban.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edImpTerzi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edImporto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPercImp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPercRit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnImporti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnImporti.ResumeLayout(False)
        Me.pnImporti.PerformLayout()
        CType(Me.pnFunzioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFunzioni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
