Partial Class FRMCGPRIN
    Inherits SytaVan.FRM__CHIL

    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMCGPRIN))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager()
        Me.tlbMain = New SytaVan.NTSBar()
        Me.tlbNuovo = New SytaVan.NTSBarButtonItem()
        Me.tlbNuovoScad = New SytaVan.NTSBarButtonItem()
        Me.tlbApri = New SytaVan.NTSBarButtonItem()
        Me.tlbSalva = New SytaVan.NTSBarButtonItem()
        Me.tlbRipristina = New SytaVan.NTSBarButtonItem()
        Me.tlbCancella = New SytaVan.NTSBarButtonItem()
        Me.tlbZoom = New SytaVan.NTSBarButtonItem()
        Me.tlbChiudiRegSaldo = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordCancellaContr = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordRipristinaContr = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordCancellaIva = New SytaVan.NTSBarButtonItem()
        Me.tlbMenuRegistrazione = New SytaVan.NTSBarSubItem()
        Me.tlbChiudiSaldo = New SytaVan.NTSBarMenuItem()
        Me.tlbZoomRecenti = New SytaVan.NTSBarMenuItem()
        Me.tlbZoomSottocontiCliFor = New SytaVan.NTSBarMenuItem()
        Me.tlbZoomCodiciIvaCliFor = New SytaVan.NTSBarMenuItem()
        Me.tlbZoomStanziamenti = New SytaVan.NTSBarMenuItem()
        Me.tlbSelezScad = New SytaVan.NTSBarMenuItem()
        Me.tlbSelScadDa = New SytaVan.NTSBarSubItem()
        Me.tlbSelezScadDist = New SytaVan.NTSBarMenuItem()
        Me.tlbSelezScadDistRiba = New SytaVan.NTSBarMenuItem()
        Me.tlbScadBancoposta = New SytaVan.NTSBarMenuItem()
        Me.tlbScadMav = New SytaVan.NTSBarMenuItem()
        Me.tlbScadPVR = New SytaVan.NTSBarMenuItem()
        Me.tlbCompensaAcconti = New SytaVan.NTSBarMenuItem()
        Me.tlbRitenute = New SytaVan.NTSBarMenuItem()
        Me.tlbCespiti = New SytaVan.NTSBarMenuItem()
        Me.tlbIntrastat = New SytaVan.NTSBarMenuItem()
        Me.tlbSeqsuccessiva = New SytaVan.NTSBarMenuItem()
        Me.tlbCalcolaSaldo = New SytaVan.NTSBarMenuItem()
        Me.tlbOle = New SytaVan.NTSBarMenuItem()
        Me.tlbPVR = New SytaVan.NTSBarMenuItem()
        Me.tlbAddIvaInd = New SytaVan.NTSBarMenuItem()
        Me.tlbGiroIvaIndAutom = New SytaVan.NTSBarMenuItem()
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem()
        Me.tlbApriDaStpn = New SytaVan.NTSBarMenuItem()
        Me.tlbApridaNumprot = New SytaVan.NTSBarMenuItem()
        Me.tlbRiproponiCausaleNewReg = New SytaVan.NTSBarMenuItem()
        Me.tlbCambioDitta = New SytaVan.NTSBarMenuItem()
        Me.tlbDatiDitta = New SytaVan.NTSBarMenuItem()
        Me.tlbLiqui = New SytaVan.NTSBarMenuItem()
        Me.tlbIntegr = New SytaVan.NTSBarButtonItem()
        Me.tlbValuta = New SytaVan.NTSBarButtonItem()
        Me.tlbNavigazione = New SytaVan.NTSBarButtonItem()
        Me.tlbGuida = New SytaVan.NTSBarButtonItem()
        Me.tlbEsci = New SytaVan.NTSBarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.tlbImpostaStampante = New SytaVan.NTSBarButtonItem()
        Me.grIva = New SytaVan.NTSGrid()
        Me.grvIva = New SytaVan.NTSGridView()
        Me.MI_CONTO = New SytaVan.NTSGridColumn()
        Me.MI_DARAVE = New SytaVan.NTSGridColumn()
        Me.MI_CODIVA = New SytaVan.NTSGridColumn()
        Me.xx_desciva = New SytaVan.NTSGridColumn()
        Me.MI_ALIQIVA = New SytaVan.NTSGridColumn()
        Me.MI_IMPONIBVAL = New SytaVan.NTSGridColumn()
        Me.MI_IMPONIB = New SytaVan.NTSGridColumn()
        Me.MI_IMPVAL = New SytaVan.NTSGridColumn()
        Me.MI_IMPORTO = New SytaVan.NTSGridColumn()
        Me.MI_TIPACQ = New SytaVan.NTSGridColumn()
        Me.MI_INDETR = New SytaVan.NTSGridColumn()
        Me.xx_descr1 = New SytaVan.NTSGridColumn()
        Me.mi_codagr = New SytaVan.NTSGridColumn()
        Me.mi_flcee = New SytaVan.NTSGridColumn()
        Me.mi_flrsm1 = New SytaVan.NTSGridColumn()
        Me.mi_flrsm2 = New SytaVan.NTSGridColumn()
        Me.mi_mista = New SytaVan.NTSGridColumn()
        Me.mi_codforf = New SytaVan.NTSGridColumn()
        Me.mi_topagr = New SytaVan.NTSGridColumn()
        Me.xx_revcharge = New SytaVan.NTSGridColumn()
        Me.mi_dtcomiva = New SytaVan.NTSGridColumn()
        Me.mi_dtcomplaf = New SytaVan.NTSGridColumn()
        Me.xx_rsmvidim = New SytaVan.NTSGridColumn()
        Me.xx_rsmdtvidim = New SytaVan.NTSGridColumn()
        Me.mi_nospes = New SytaVan.NTSGridColumn()
        Me.pnCorpo = New SytaVan.NTSPanel()
        Me.grContr = New SytaVan.NTSGrid()
        Me.grvContr = New SytaVan.NTSGridView()
        Me.pn_conto = New SytaVan.NTSGridColumn()
        Me.xx_conto = New SytaVan.NTSGridColumn()
        Me.pn_dareval = New SytaVan.NTSGridColumn()
        Me.pn_dare = New SytaVan.NTSGridColumn()
        Me.pn_avereval = New SytaVan.NTSGridColumn()
        Me.pn_avere = New SytaVan.NTSGridColumn()
        Me.pn_datini = New SytaVan.NTSGridColumn()
        Me.pn_datfin = New SytaVan.NTSGridColumn()
        Me.pn_dtvaluta = New SytaVan.NTSGridColumn()
        Me.pn_descr = New SytaVan.NTSGridColumn()
        Me.pn_numpar = New SytaVan.NTSGridColumn()
        Me.pn_controp = New SytaVan.NTSGridColumn()
        Me.xx_descontrop = New SytaVan.NTSGridColumn()
        Me.pn_alfpar = New SytaVan.NTSGridColumn()
        Me.pn_annpar = New SytaVan.NTSGridColumn()
        Me.xx_desriga = New SytaVan.NTSGridColumn()
        Me.pn_descauc = New SytaVan.NTSGridColumn()
        Me.pn_codvalu = New SytaVan.NTSGridColumn()
        Me.xx_desvalu = New SytaVan.NTSGridColumn()
        Me.pn_cambio = New SytaVan.NTSGridColumn()
        Me.pn_darave = New SytaVan.NTSGridColumn()
        Me.xx_impvalda = New SytaVan.NTSGridColumn()
        Me.xx_importoda = New SytaVan.NTSGridColumn()
        Me.pn_csriga = New SytaVan.NTSGridColumn()
        Me.pn_movincp = New SytaVan.NTSGridColumn()
        Me.pn_movcron = New SytaVan.NTSGridColumn()
        Me.pn_codstsa = New SytaVan.NTSGridColumn()
        Me.xx_descss = New SytaVan.NTSGridColumn()
        Me.xx_tipoop = New SytaVan.NTSGridColumn()
        Me.pnIVA = New SytaVan.NTSPanel()
        Me.fmIVA = New SytaVan.NTSGroupBox()
        Me.lbNota = New SytaVan.NTSLabel()
        Me.lbTotivalabel = New SytaVan.NTSLabel()
        Me.lbTotImplabel = New SytaVan.NTSLabel()
        Me.lbCompiva = New SytaVan.NTSLabel()
        Me.lbComplaf = New SytaVan.NTSLabel()
        Me.edTotiva = New SytaVan.NTSTextBoxNum()
        Me.edTotimp = New SytaVan.NTSTextBoxNum()
        Me.NtsPanel1 = New SytaVan.NTSPanel()
        Me.edCodCcos = New SytaVan.NTSTextBoxNum()
        Me.lbConto = New SytaVan.NTSLabel()
        Me.lbCondBanc = New SytaVan.NTSLabel()
        Me.lbCodbanc = New SytaVan.NTSLabel()
        Me.lbCodpaga = New SytaVan.NTSLabel()
        Me.edCodbanc = New SytaVan.NTSTextBoxNum()
        Me.edCodpaga = New SytaVan.NTSTextBoxNum()
        Me.lbCondPaga = New SytaVan.NTSLabel()
        Me.lbCodCcos = New SytaVan.NTSLabel()
        Me.lbDesatti = New SytaVan.NTSLabel()
        Me.edAnnpar = New SytaVan.NTSTextBoxNum()
        Me.edTotdocv = New SytaVan.NTSTextBoxNum()
        Me.edNumpar = New SytaVan.NTSTextBoxNum()
        Me.lbTotdoc = New SytaVan.NTSLabel()
        Me.edAlfpar = New SytaVan.NTSTextBoxStr()
        Me.lbRegiva1label = New SytaVan.NTSLabel()
        Me.edTotdoc = New SytaVan.NTSTextBoxNum()
        Me.edNumpro2 = New SytaVan.NTSTextBoxNum()
        Me.lbProt2 = New SytaVan.NTSLabel()
        Me.lbRegiva1 = New SytaVan.NTSLabel()
        Me.lbRegiva2label = New SytaVan.NTSLabel()
        Me.edRegiva2 = New SytaVan.NTSTextBoxNum()
        Me.edRegiva1 = New SytaVan.NTSTextBoxNum()
        Me.lbRegiva2 = New SytaVan.NTSLabel()
        Me.edConto = New SytaVan.NTSTextBoxNum()
        Me.edAlfpro2 = New SytaVan.NTSTextBoxStr()
        Me.lbProt1 = New SytaVan.NTSLabel()
        Me.lbClifornlabel = New SytaVan.NTSLabel()
        Me.edAlfpro1 = New SytaVan.NTSTextBoxStr()
        Me.edNumpro1 = New SytaVan.NTSTextBoxNum()
        Me.NtsLabel6 = New SytaVan.NTSLabel()
        Me.NtsLabel5 = New SytaVan.NTSLabel()
        Me.edDtcomPlaf = New SytaVan.NTSTextBoxData()
        Me.edDtcomIva = New SytaVan.NTSTextBoxData()
        Me.fmFilt = New SytaVan.NTSGroupBox()
        Me.grFilt = New SytaVan.NTSGrid()
        Me.grvFilt = New SytaVan.NTSGridView()
        Me.xpn_datreg = New SytaVan.NTSGridColumn()
        Me.xpn_numreg = New SytaVan.NTSGridColumn()
        Me.xpn_causale = New SytaVan.NTSGridColumn()
        Me.xxx_causale = New SytaVan.NTSGridColumn()
        Me.xpn_integr = New SytaVan.NTSGridColumn()
        Me.xpn_conto = New SytaVan.NTSGridColumn()
        Me.xxx_conto = New SytaVan.NTSGridColumn()
        Me.xpn_descr = New SytaVan.NTSGridColumn()
        Me.xpn_numdoc = New SytaVan.NTSGridColumn()
        Me.xpn_alfdoc = New SytaVan.NTSGridColumn()
        Me.xpn_datdoc = New SytaVan.NTSGridColumn()
        Me.xpn_dare = New SytaVan.NTSGridColumn()
        Me.xpn_avere = New SytaVan.NTSGridColumn()
        Me.xpn_annpar = New SytaVan.NTSGridColumn()
        Me.xpn_alfpar = New SytaVan.NTSGridColumn()
        Me.xpn_numpar = New SytaVan.NTSGridColumn()
        Me.xpn_alfpro = New SytaVan.NTSGridColumn()
        Me.xpn_numpro = New SytaVan.NTSGridColumn()
        Me.xpn_escomp = New SytaVan.NTSGridColumn()
        Me.xpn_opnome = New SytaVan.NTSGridColumn()
        Me.pnFiltTop = New SytaVan.NTSPanel()
        Me.NtsLabel2 = New SytaVan.NTSLabel()
        Me.lbFiltCauc = New SytaVan.NTSLabel()
        Me.edFiltConto = New SytaVan.NTSTextBoxNum()
        Me.lbFiltDate = New SytaVan.NTSLabel()
        Me.edFiltDataDa = New SytaVan.NTSTextBoxData()
        Me.edFiltCauc = New SytaVan.NTSTextBoxNum()
        Me.cbFiltTipo = New SytaVan.NTSComboBox()
        Me.edFiltDataA = New SytaVan.NTSTextBoxData()
        Me.pnDocumento = New SytaVan.NTSPanel()
        Me.cmdDich = New SytaVan.NTSButton()
        Me.edCambio = New SytaVan.NTSTextBoxNum()
        Me.lbValuta = New SytaVan.NTSLabel()
        Me.lbCambio = New SytaVan.NTSLabel()
        Me.edValuta = New SytaVan.NTSTextBoxNum()
        Me.lbValutalabel = New SytaVan.NTSLabel()
        Me.lbDatdoc = New SytaVan.NTSLabel()
        Me.edDatdoc = New SytaVan.NTSTextBoxData()
        Me.edNumdoc = New SytaVan.NTSTextBoxNum()
        Me.edAlfdoc = New SytaVan.NTSTextBoxStr()
        Me.lbNumdoc = New SytaVan.NTSLabel()
        Me.cmdDescr = New SytaVan.NTSButton()
        Me.edDescr = New SytaVan.NTSTextBoxStr()
        Me.lbDescrlabel = New SytaVan.NTSLabel()
        Me.lbCausale = New SytaVan.NTSLabel()
        Me.edCausale = New SytaVan.NTSTextBoxNum()
        Me.lbCausalelabel = New SytaVan.NTSLabel()
        Me.cbEscomp = New SytaVan.NTSComboBox()
        Me.lbEscomplabel = New SytaVan.NTSLabel()
        Me.edEsaltro = New SytaVan.NTSTextBoxNum()
        Me.lbDatreg = New SytaVan.NTSLabel()
        Me.edDatreg = New SytaVan.NTSTextBoxData()
        Me.edNumreg = New SytaVan.NTSTextBoxNum()
        Me.lbEscomp = New SytaVan.NTSLabel()
        Me.lbDitta = New SytaVan.NTSLabel()
        Me.pnFisso = New SytaVan.NTSPanel()
        Me.pnTestata = New SytaVan.NTSPanel()
        Me.pnPiede = New SytaVan.NTSPanel()
        Me.cmdScorporo = New SytaVan.NTSButton()
        Me.NtsLabel1 = New SytaVan.NTSLabel()
        Me.edDiff = New SytaVan.NTSTextBoxNum()
        Me.edTotAvere = New SytaVan.NTSTextBoxNum()
        Me.lbSaldolabel = New SytaVan.NTSLabel()
        Me.edSaldo = New SytaVan.NTSTextBoxNum()
        Me.cmdProfRitCesp = New SytaVan.NTSButton()
        Me.cmdPartitario = New SytaVan.NTSButton()
        Me.cmdCa = New SytaVan.NTSButton()
        Me.cmdScadenze = New SytaVan.NTSButton()
        Me.edTotDare = New SytaVan.NTSTextBoxNum()
        Me.lbHelp = New SytaVan.NTSLabel()
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnCorpo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCorpo.SuspendLayout()
        CType(Me.grContr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvContr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnIVA.SuspendLayout()
        CType(Me.fmIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmIVA.SuspendLayout()
        CType(Me.edTotiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotimp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsPanel1.SuspendLayout()
        CType(Me.edCodCcos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCodbanc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCodpaga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnnpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotdocv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumpro2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRegiva2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRegiva1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfpro2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfpro1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumpro1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDtcomPlaf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDtcomIva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFilt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFilt.SuspendLayout()
        CType(Me.grFilt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvFilt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFiltTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFiltTop.SuspendLayout()
        CType(Me.edFiltConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edFiltDataDa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edFiltCauc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFiltTipo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edFiltDataA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDocumento.SuspendLayout()
        CType(Me.edCambio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edValuta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAlfdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCausale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEscomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEsaltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDatreg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumreg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFisso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFisso.SuspendLayout()
        CType(Me.pnTestata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestata.SuspendLayout()
        CType(Me.pnPiede, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPiede.SuspendLayout()
        CType(Me.edDiff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotAvere.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edSaldo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTotDare.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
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
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbNuovo, Me.tlbSalva, Me.tlbCancella, Me.tlbRipristina, Me.tlbGuida, Me.tlbEsci, Me.tlbZoom, Me.tlbStrumenti, Me.tlbImpostaStampante, Me.tlbMenuRegistrazione, Me.tlbCambioDitta, Me.tlbDatiDitta, Me.tlbApridaNumprot, Me.tlbPVR, Me.tlbLiqui, Me.tlbZoomRecenti, Me.tlbZoomStanziamenti, Me.tlbSeqsuccessiva, Me.tlbSelezScad, Me.tlbCalcolaSaldo, Me.tlbRitenute, Me.tlbCespiti, Me.tlbIntrastat, Me.tlbAddIvaInd, Me.tlbGiroIvaIndAutom, Me.tlbIntegr, Me.tlbValuta, Me.tlbNavigazione, Me.tlbOle, Me.tlbRecordCancellaContr, Me.tlbRecordRipristinaContr, Me.tlbRecordCancellaIva, Me.tlbApri, Me.tlbApriDaStpn, Me.tlbSelezScadDist, Me.tlbSelScadDa, Me.tlbScadBancoposta, Me.tlbScadPVR, Me.tlbScadMav, Me.tlbChiudiRegSaldo, Me.tlbRiproponiCausaleNewReg, Me.tlbCompensaAcconti, Me.tlbSelezScadDistRiba, Me.tlbNuovoScad, Me.tlbZoomSottocontiCliFor, Me.tlbZoomCodiciIvaCliFor, Me.tlbChiudiSaldo})
        Me.NtsBarManager1.MaxItemId = 61
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovoScad), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.tlbChiudiRegSaldo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordCancellaContr, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordRipristinaContr), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordCancellaIva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbMenuRegistrazione, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbIntegr, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbValuta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNavigazione), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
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
        'tlbNuovoScad
        '
        Me.tlbNuovoScad.Caption = "Nuovo da scadenze"
        Me.tlbNuovoScad.Glyph = CType(resources.GetObject("tlbNuovoScad.Glyph"), System.Drawing.Image)
        Me.tlbNuovoScad.GlyphPath = ""
        Me.tlbNuovoScad.Id = 56
        Me.tlbNuovoScad.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.tlbNuovoScad.Name = "tlbNuovoScad"
        Me.tlbNuovoScad.Visible = True
        '
        'tlbApri
        '
        Me.tlbApri.Caption = "Apri"
        Me.tlbApri.Glyph = CType(resources.GetObject("tlbApri.Glyph"), System.Drawing.Image)
        Me.tlbApri.GlyphPath = ""
        Me.tlbApri.Id = 44
        Me.tlbApri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.tlbApri.Name = "tlbApri"
        Me.tlbApri.Visible = True
        '
        'tlbSalva
        '
        Me.tlbSalva.Caption = "Salva"
        Me.tlbSalva.Glyph = CType(resources.GetObject("tlbSalva.Glyph"), System.Drawing.Image)
        Me.tlbSalva.GlyphPath = ""
        Me.tlbSalva.Id = 1
        Me.tlbSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.tlbSalva.Name = "tlbSalva"
        Me.tlbSalva.Visible = True
        '
        'tlbRipristina
        '
        Me.tlbRipristina.Caption = "Ripristina"
        Me.tlbRipristina.Glyph = CType(resources.GetObject("tlbRipristina.Glyph"), System.Drawing.Image)
        Me.tlbRipristina.GlyphPath = ""
        Me.tlbRipristina.Id = 3
        Me.tlbRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.tlbRipristina.Name = "tlbRipristina"
        Me.tlbRipristina.Visible = True
        '
        'tlbCancella
        '
        Me.tlbCancella.Caption = "Cancella"
        Me.tlbCancella.Glyph = CType(resources.GetObject("tlbCancella.Glyph"), System.Drawing.Image)
        Me.tlbCancella.GlyphPath = ""
        Me.tlbCancella.Id = 2
        Me.tlbCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.tlbCancella.Name = "tlbCancella"
        Me.tlbCancella.Visible = True
        '
        'tlbZoom
        '
        Me.tlbZoom.Caption = "Zoom"
        Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
        Me.tlbZoom.GlyphPath = ""
        Me.tlbZoom.Id = 13
        Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tlbZoom.Name = "tlbZoom"
        Me.tlbZoom.Visible = True
        '
        'tlbChiudiRegSaldo
        '
        Me.tlbChiudiRegSaldo.Caption = "a"
        Me.tlbChiudiRegSaldo.GlyphPath = ""
        Me.tlbChiudiRegSaldo.Id = 52
        Me.tlbChiudiRegSaldo.Name = "tlbChiudiRegSaldo"
        Me.tlbChiudiRegSaldo.Visible = False
        '
        'tlbRecordCancellaContr
        '
        Me.tlbRecordCancellaContr.Caption = "Cancella riga contropartite"
        Me.tlbRecordCancellaContr.Glyph = CType(resources.GetObject("tlbRecordCancellaContr.Glyph"), System.Drawing.Image)
        Me.tlbRecordCancellaContr.GlyphPath = ""
        Me.tlbRecordCancellaContr.Id = 40
        Me.tlbRecordCancellaContr.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.tlbRecordCancellaContr.Name = "tlbRecordCancellaContr"
        Me.tlbRecordCancellaContr.Visible = True
        '
        'tlbRecordRipristinaContr
        '
        Me.tlbRecordRipristinaContr.Caption = "Ripristina riga contropartite"
        Me.tlbRecordRipristinaContr.Glyph = CType(resources.GetObject("tlbRecordRipristinaContr.Glyph"), System.Drawing.Image)
        Me.tlbRecordRipristinaContr.GlyphPath = ""
        Me.tlbRecordRipristinaContr.Id = 41
        Me.tlbRecordRipristinaContr.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys))
        Me.tlbRecordRipristinaContr.Name = "tlbRecordRipristinaContr"
        Me.tlbRecordRipristinaContr.Visible = True
        '
        'tlbRecordCancellaIva
        '
        Me.tlbRecordCancellaIva.Caption = "Cancella riga IVA"
        Me.tlbRecordCancellaIva.Glyph = CType(resources.GetObject("tlbRecordCancellaIva.Glyph"), System.Drawing.Image)
        Me.tlbRecordCancellaIva.GlyphPath = ""
        Me.tlbRecordCancellaIva.Id = 42
        Me.tlbRecordCancellaIva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.tlbRecordCancellaIva.Name = "tlbRecordCancellaIva"
        Me.tlbRecordCancellaIva.Visible = True
        '
        'tlbMenuRegistrazione
        '
        Me.tlbMenuRegistrazione.Caption = "&Documento"
        Me.tlbMenuRegistrazione.GlyphPath = ""
        Me.tlbMenuRegistrazione.Id = 17
        Me.tlbMenuRegistrazione.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbChiudiSaldo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoomRecenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoomSottocontiCliFor), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoomCodiciIvaCliFor), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoomStanziamenti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelezScad), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelScadDa), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCompensaAcconti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRitenute, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCespiti), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbIntrastat), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSeqsuccessiva, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCalcolaSaldo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOle), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPVR), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAddIvaInd, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGiroIvaIndAutom)})
        Me.tlbMenuRegistrazione.Name = "tlbMenuRegistrazione"
        Me.tlbMenuRegistrazione.Visible = True
        '
        'tlbChiudiSaldo
        '
        Me.tlbChiudiSaldo.Caption = "Chiudi registraz. a saldo"
        Me.tlbChiudiSaldo.GlyphPath = ""
        Me.tlbChiudiSaldo.Id = 60
        Me.tlbChiudiSaldo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
        Me.tlbChiudiSaldo.Name = "tlbChiudiSaldo"
        Me.tlbChiudiSaldo.NTSIsCheckBox = False
        Me.tlbChiudiSaldo.Visible = True
        '
        'tlbZoomRecenti
        '
        Me.tlbZoomRecenti.Caption = "Zoom sottoconti recenti"
        Me.tlbZoomRecenti.GlyphPath = ""
        Me.tlbZoomRecenti.Id = 23
        Me.tlbZoomRecenti.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys))
        Me.tlbZoomRecenti.Name = "tlbZoomRecenti"
        Me.tlbZoomRecenti.NTSIsCheckBox = False
        Me.tlbZoomRecenti.Visible = True
        '
        'tlbZoomSottocontiCliFor
        '
        Me.tlbZoomSottocontiCliFor.Caption = "Zoom sottoconti recenti per Clienti/Fornitori"
        Me.tlbZoomSottocontiCliFor.GlyphPath = ""
        Me.tlbZoomSottocontiCliFor.Id = 57
        Me.tlbZoomSottocontiCliFor.Name = "tlbZoomSottocontiCliFor"
        Me.tlbZoomSottocontiCliFor.NTSIsCheckBox = False
        Me.tlbZoomSottocontiCliFor.Visible = True
        '
        'tlbZoomCodiciIvaCliFor
        '
        Me.tlbZoomCodiciIvaCliFor.Caption = "Zoom codici Iva per Clienti/Fornitori"
        Me.tlbZoomCodiciIvaCliFor.GlyphPath = ""
        Me.tlbZoomCodiciIvaCliFor.Id = 58
        Me.tlbZoomCodiciIvaCliFor.Name = "tlbZoomCodiciIvaCliFor"
        Me.tlbZoomCodiciIvaCliFor.NTSIsCheckBox = False
        Me.tlbZoomCodiciIvaCliFor.Visible = True
        '
        'tlbZoomStanziamenti
        '
        Me.tlbZoomStanziamenti.Caption = "Zoom stanziamenti"
        Me.tlbZoomStanziamenti.GlyphPath = ""
        Me.tlbZoomStanziamenti.Id = 24
        Me.tlbZoomStanziamenti.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys))
        Me.tlbZoomStanziamenti.Name = "tlbZoomStanziamenti"
        Me.tlbZoomStanziamenti.NTSIsCheckBox = False
        Me.tlbZoomStanziamenti.Visible = True
        '
        'tlbSelezScad
        '
        Me.tlbSelezScad.Caption = "Seleziona scadenze"
        Me.tlbSelezScad.GlyphPath = ""
        Me.tlbSelezScad.Id = 26
        Me.tlbSelezScad.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
        Me.tlbSelezScad.Name = "tlbSelezScad"
        Me.tlbSelezScad.NTSIsCheckBox = False
        Me.tlbSelezScad.Visible = True
        '
        'tlbSelScadDa
        '
        Me.tlbSelScadDa.Caption = "Selez. scadenze da ..."
        Me.tlbSelScadDa.GlyphPath = ""
        Me.tlbSelScadDa.Id = 48
        Me.tlbSelScadDa.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelezScadDist), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelezScadDistRiba), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbScadBancoposta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbScadMav), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbScadPVR)})
        Me.tlbSelScadDa.Name = "tlbSelScadDa"
        Me.tlbSelScadDa.Visible = True
        '
        'tlbSelezScadDist
        '
        Me.tlbSelezScadDist.Caption = "Distinta autorizzaz. pagam."
        Me.tlbSelezScadDist.GlyphPath = ""
        Me.tlbSelezScadDist.Id = 46
        Me.tlbSelezScadDist.Name = "tlbSelezScadDist"
        Me.tlbSelezScadDist.NTSIsCheckBox = False
        Me.tlbSelezScadDist.Visible = True
        '
        'tlbSelezScadDistRiba
        '
        Me.tlbSelezScadDistRiba.Caption = "Distinta esiti RIBA emesse"
        Me.tlbSelezScadDistRiba.GlyphPath = ""
        Me.tlbSelezScadDistRiba.Id = 55
        Me.tlbSelezScadDistRiba.Name = "tlbSelezScadDistRiba"
        Me.tlbSelezScadDistRiba.NTSIsCheckBox = False
        Me.tlbSelezScadDistRiba.Visible = True
        '
        'tlbScadBancoposta
        '
        Me.tlbScadBancoposta.Caption = "Bancoposta"
        Me.tlbScadBancoposta.GlyphPath = ""
        Me.tlbScadBancoposta.Id = 49
        Me.tlbScadBancoposta.Name = "tlbScadBancoposta"
        Me.tlbScadBancoposta.NTSIsCheckBox = False
        Me.tlbScadBancoposta.Visible = True
        '
        'tlbScadMav
        '
        Me.tlbScadMav.Caption = "MAV"
        Me.tlbScadMav.GlyphPath = ""
        Me.tlbScadMav.Id = 51
        Me.tlbScadMav.Name = "tlbScadMav"
        Me.tlbScadMav.NTSIsCheckBox = False
        Me.tlbScadMav.Visible = True
        '
        'tlbScadPVR
        '
        Me.tlbScadPVR.Caption = "PVR"
        Me.tlbScadPVR.GlyphPath = ""
        Me.tlbScadPVR.Id = 50
        Me.tlbScadPVR.Name = "tlbScadPVR"
        Me.tlbScadPVR.NTSIsCheckBox = False
        Me.tlbScadPVR.Visible = True
        '
        'tlbCompensaAcconti
        '
        Me.tlbCompensaAcconti.Caption = "Compensa con inc/pag anticipati e note acc."
        Me.tlbCompensaAcconti.GlyphPath = ""
        Me.tlbCompensaAcconti.Id = 54
        Me.tlbCompensaAcconti.Name = "tlbCompensaAcconti"
        Me.tlbCompensaAcconti.NTSIsCheckBox = False
        Me.tlbCompensaAcconti.Visible = True
        '
        'tlbRitenute
        '
        Me.tlbRitenute.Caption = "Ritenute"
        Me.tlbRitenute.GlyphPath = ""
        Me.tlbRitenute.Id = 30
        Me.tlbRitenute.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys))
        Me.tlbRitenute.Name = "tlbRitenute"
        Me.tlbRitenute.NTSIsCheckBox = False
        Me.tlbRitenute.Visible = True
        '
        'tlbCespiti
        '
        Me.tlbCespiti.Caption = "Cespiti"
        Me.tlbCespiti.GlyphPath = ""
        Me.tlbCespiti.Id = 31
        Me.tlbCespiti.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
        Me.tlbCespiti.Name = "tlbCespiti"
        Me.tlbCespiti.NTSIsCheckBox = False
        Me.tlbCespiti.Visible = True
        '
        'tlbIntrastat
        '
        Me.tlbIntrastat.Caption = "Intrastat"
        Me.tlbIntrastat.GlyphPath = ""
        Me.tlbIntrastat.Id = 32
        Me.tlbIntrastat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys))
        Me.tlbIntrastat.Name = "tlbIntrastat"
        Me.tlbIntrastat.NTSIsCheckBox = False
        Me.tlbIntrastat.Visible = True
        '
        'tlbSeqsuccessiva
        '
        Me.tlbSeqsuccessiva.Caption = "Sequenza successiva"
        Me.tlbSeqsuccessiva.GlyphPath = ""
        Me.tlbSeqsuccessiva.Id = 25
        Me.tlbSeqsuccessiva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.tlbSeqsuccessiva.Name = "tlbSeqsuccessiva"
        Me.tlbSeqsuccessiva.NTSIsCheckBox = False
        Me.tlbSeqsuccessiva.Visible = True
        '
        'tlbCalcolaSaldo
        '
        Me.tlbCalcolaSaldo.Caption = "Calcola saldo attuale"
        Me.tlbCalcolaSaldo.GlyphPath = ""
        Me.tlbCalcolaSaldo.Id = 29
        Me.tlbCalcolaSaldo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys))
        Me.tlbCalcolaSaldo.Name = "tlbCalcolaSaldo"
        Me.tlbCalcolaSaldo.NTSIsCheckBox = False
        Me.tlbCalcolaSaldo.Visible = True
        '
        'tlbOle
        '
        Me.tlbOle.Caption = "Oggetti OLE collegati"
        Me.tlbOle.GlyphPath = ""
        Me.tlbOle.Id = 38
        Me.tlbOle.Name = "tlbOle"
        Me.tlbOle.NTSIsCheckBox = False
        Me.tlbOle.Visible = True
        '
        'tlbPVR
        '
        Me.tlbPVR.Caption = "Importa identific. PVR"
        Me.tlbPVR.GlyphPath = ""
        Me.tlbPVR.Id = 21
        Me.tlbPVR.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.tlbPVR.Name = "tlbPVR"
        Me.tlbPVR.NTSIsCheckBox = False
        Me.tlbPVR.Visible = True
        '
        'tlbAddIvaInd
        '
        Me.tlbAddIvaInd.Caption = "Aggiungi quota IVA inded."
        Me.tlbAddIvaInd.GlyphPath = ""
        Me.tlbAddIvaInd.Id = 33
        Me.tlbAddIvaInd.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
        Me.tlbAddIvaInd.Name = "tlbAddIvaInd"
        Me.tlbAddIvaInd.NTSIsCheckBox = False
        Me.tlbAddIvaInd.Visible = True
        '
        'tlbGiroIvaIndAutom
        '
        Me.tlbGiroIvaIndAutom.Caption = "Giroconto IVA ind. automatico"
        Me.tlbGiroIvaIndAutom.GlyphPath = ""
        Me.tlbGiroIvaIndAutom.Id = 34
        Me.tlbGiroIvaIndAutom.Name = "tlbGiroIvaIndAutom"
        Me.tlbGiroIvaIndAutom.NTSIsCheckBox = True
        Me.tlbGiroIvaIndAutom.Visible = True
        '
        'tlbStrumenti
        '
        Me.tlbStrumenti.Caption = "Strumenti"
        Me.tlbStrumenti.Glyph = CType(resources.GetObject("tlbStrumenti.Glyph"), System.Drawing.Image)
        Me.tlbStrumenti.GlyphPath = ""
        Me.tlbStrumenti.Id = 15
        Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApriDaStpn), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApridaNumprot), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRiproponiCausaleNewReg), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCambioDitta, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDatiDitta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbLiqui, True)})
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.tlbStrumenti.Visible = True
        '
        'tlbApriDaStpn
        '
        Me.tlbApriDaStpn.Caption = "non_piu_usato"
        Me.tlbApriDaStpn.GlyphPath = ""
        Me.tlbApriDaStpn.Id = 45
        Me.tlbApriDaStpn.Name = "tlbApriDaStpn"
        Me.tlbApriDaStpn.NTSIsCheckBox = False
        Me.tlbApriDaStpn.Visible = True
        '
        'tlbApridaNumprot
        '
        Me.tlbApridaNumprot.Caption = "Apri da num. prot."
        Me.tlbApridaNumprot.GlyphPath = ""
        Me.tlbApridaNumprot.Id = 20
        Me.tlbApridaNumprot.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys))
        Me.tlbApridaNumprot.Name = "tlbApridaNumprot"
        Me.tlbApridaNumprot.NTSIsCheckBox = False
        Me.tlbApridaNumprot.Visible = True
        '
        'tlbRiproponiCausaleNewReg
        '
        Me.tlbRiproponiCausaleNewReg.Caption = "Riproponi causale su nuove reg."
        Me.tlbRiproponiCausaleNewReg.GlyphPath = ""
        Me.tlbRiproponiCausaleNewReg.Id = 53
        Me.tlbRiproponiCausaleNewReg.Name = "tlbRiproponiCausaleNewReg"
        Me.tlbRiproponiCausaleNewReg.NTSIsCheckBox = True
        Me.tlbRiproponiCausaleNewReg.Visible = True
        '
        'tlbCambioDitta
        '
        Me.tlbCambioDitta.Caption = "Cambio ditta"
        Me.tlbCambioDitta.GlyphPath = ""
        Me.tlbCambioDitta.Id = 18
        Me.tlbCambioDitta.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.tlbCambioDitta.Name = "tlbCambioDitta"
        Me.tlbCambioDitta.NTSIsCheckBox = False
        Me.tlbCambioDitta.Visible = True
        '
        'tlbDatiDitta
        '
        Me.tlbDatiDitta.Caption = "Dati sint. ditta"
        Me.tlbDatiDitta.GlyphPath = ""
        Me.tlbDatiDitta.Id = 19
        Me.tlbDatiDitta.Name = "tlbDatiDitta"
        Me.tlbDatiDitta.NTSIsCheckBox = False
        Me.tlbDatiDitta.Visible = True
        '
        'tlbLiqui
        '
        Me.tlbLiqui.Caption = "Liquidaz. IVA"
        Me.tlbLiqui.GlyphPath = ""
        Me.tlbLiqui.Id = 22
        Me.tlbLiqui.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys))
        Me.tlbLiqui.Name = "tlbLiqui"
        Me.tlbLiqui.NTSIsCheckBox = False
        Me.tlbLiqui.Visible = True
        '
        'tlbIntegr
        '
        Me.tlbIntegr.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tlbIntegr.Caption = "Integrativa"
        Me.tlbIntegr.Glyph = CType(resources.GetObject("tlbIntegr.Glyph"), System.Drawing.Image)
        Me.tlbIntegr.GlyphPath = ""
        Me.tlbIntegr.Id = 35
        Me.tlbIntegr.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys))
        Me.tlbIntegr.Name = "tlbIntegr"
        Me.tlbIntegr.Visible = True
        '
        'tlbValuta
        '
        Me.tlbValuta.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tlbValuta.Caption = "Valuta"
        Me.tlbValuta.Glyph = CType(resources.GetObject("tlbValuta.Glyph"), System.Drawing.Image)
        Me.tlbValuta.GlyphPath = ""
        Me.tlbValuta.Id = 36
        Me.tlbValuta.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys))
        Me.tlbValuta.Name = "tlbValuta"
        Me.tlbValuta.Visible = True
        '
        'tlbNavigazione
        '
        Me.tlbNavigazione.Caption = "Navigazione"
        Me.tlbNavigazione.Glyph = CType(resources.GetObject("tlbNavigazione.Glyph"), System.Drawing.Image)
        Me.tlbNavigazione.GlyphPath = ""
        Me.tlbNavigazione.Id = 37
        Me.tlbNavigazione.Name = "tlbNavigazione"
        Me.tlbNavigazione.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.GlyphPath = ""
        Me.tlbGuida.Id = 11
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.GlyphPath = ""
        Me.tlbEsci.Id = 12
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'tlbImpostaStampante
        '
        Me.tlbImpostaStampante.Caption = "Imposta Stampante"
        Me.tlbImpostaStampante.GlyphPath = ""
        Me.tlbImpostaStampante.Id = 16
        Me.tlbImpostaStampante.Name = "tlbImpostaStampante"
        Me.tlbImpostaStampante.Visible = True
        '
        'grIva
        '
        Me.grIva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grIva.EmbeddedNavigator.Name = ""
        Me.grIva.Location = New System.Drawing.Point(0, 111)
        Me.grIva.MainView = Me.grvIva
        Me.grIva.Name = "grIva"
        Me.grIva.Size = New System.Drawing.Size(627, 105)
        Me.grIva.TabIndex = 5
        Me.grIva.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvIva})
        '
        'grvIva
        '
        Me.grvIva.ActiveFilterEnabled = False
        Me.grvIva.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.MI_CONTO, Me.MI_DARAVE, Me.MI_CODIVA, Me.xx_desciva, Me.MI_ALIQIVA, Me.MI_IMPONIBVAL, Me.MI_IMPONIB, Me.MI_IMPVAL, Me.MI_IMPORTO, Me.MI_TIPACQ, Me.MI_INDETR, Me.xx_descr1, Me.mi_codagr, Me.mi_flcee, Me.mi_flrsm1, Me.mi_flrsm2, Me.mi_mista, Me.mi_codforf, Me.mi_topagr, Me.xx_revcharge, Me.mi_dtcomiva, Me.mi_dtcomplaf, Me.xx_rsmvidim, Me.xx_rsmdtvidim, Me.mi_nospes})
        Me.grvIva.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvIva.Enabled = True
        Me.grvIva.GridControl = Me.grIva
        Me.grvIva.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvIva.MinRowHeight = 14
        Me.grvIva.Name = "grvIva"
        Me.grvIva.NTSAllowDelete = True
        Me.grvIva.NTSAllowInsert = True
        Me.grvIva.NTSAllowUpdate = True
        Me.grvIva.NTSMenuContext = Nothing
        Me.grvIva.OptionsCustomization.AllowRowSizing = True
        Me.grvIva.OptionsFilter.AllowFilterEditor = False
        Me.grvIva.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvIva.OptionsNavigation.UseTabKey = False
        Me.grvIva.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvIva.OptionsView.ColumnAutoWidth = False
        Me.grvIva.OptionsView.EnableAppearanceEvenRow = True
        Me.grvIva.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvIva.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvIva.OptionsView.ShowGroupPanel = False
        Me.grvIva.RowHeight = 16
        '
        'MI_CONTO
        '
        Me.MI_CONTO.AppearanceCell.Options.UseBackColor = True
        Me.MI_CONTO.AppearanceCell.Options.UseTextOptions = True
        Me.MI_CONTO.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_CONTO.Caption = "Sottoconto IVA"
        Me.MI_CONTO.Enabled = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
