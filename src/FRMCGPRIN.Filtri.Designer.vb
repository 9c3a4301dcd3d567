Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL
    Private Sub InitializeComponentPart5()
        Me.fmFilt.AppearanceCaption.Font = New Font("Tahoma", 9.75!, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
        Me.fmFilt.AppearanceCaption.Options.UseFont = True
        Me.fmFilt.Controls.Add(Me.grFilt)
        Me.fmFilt.Controls.Add(Me.pnFiltTop)
        Me.fmFilt.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFilt.Location = New System.Drawing.Point(629, 128)
        Me.fmFilt.Name = "fmFilt"
        Me.fmFilt.Size = New System.Drawing.Size(220, 315)
        Me.fmFilt.TabIndex = 59
        Me.fmFilt.Text = "Registrazioni esistenti"
        '
        'grFilt
        '
        Me.grFilt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grFilt.EmbeddedNavigator.Name = ""
        Me.grFilt.Location = New System.Drawing.Point(2, 59)
        Me.grFilt.MainView = Me.grvFilt
        Me.grFilt.Name = "grFilt"
        Me.grFilt.Size = New System.Drawing.Size(216, 254)
        Me.grFilt.TabIndex = 5
        Me.grFilt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvFilt})
        '
        'grvFilt
        '
        Me.grvFilt.ActiveFilterEnabled = False
        Me.grvFilt.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xpn_datreg, Me.xpn_numreg, Me.xpn_causale, Me.xxx_causale, Me.xpn_integr, Me.xpn_conto, Me.xxx_conto, Me.xpn_descr, Me.xpn_numdoc, Me.xpn_alfdoc, Me.xpn_datdoc, Me.xpn_dare, Me.xpn_avere, Me.xpn_annpar, Me.xpn_alfpar, Me.xpn_numpar, Me.xpn_alfpro, Me.xpn_numpro, Me.xpn_escomp, Me.xpn_opnome})
        Me.grvFilt.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvFilt.Enabled = True
        Me.grvFilt.GridControl = Me.grFilt
        Me.grvFilt.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvFilt.MinRowHeight = 14
        Me.grvFilt.Name = "grvFilt"
        Me.grvFilt.NTSAllowDelete = True
        Me.grvFilt.NTSAllowInsert = True
        Me.grvFilt.NTSAllowUpdate = True
        Me.grvFilt.NTSMenuContext = Nothing
        Me.grvFilt.OptionsCustomization.AllowRowSizing = True
        Me.grvFilt.OptionsFilter.AllowFilterEditor = False
        Me.grvFilt.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvFilt.OptionsNavigation.UseTabKey = False
        Me.grvFilt.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvFilt.OptionsView.ColumnAutoWidth = False
        Me.grvFilt.OptionsView.EnableAppearanceEvenRow = True
        Me.grvFilt.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvFilt.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvFilt.OptionsView.ShowGroupPanel = False
        Me.grvFilt.RowHeight = 16
        '
        'xpn_datreg
        '
        Me.xpn_datreg.AppearanceCell.Options.UseBackColor = True
        Me.xpn_datreg.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_datreg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_datreg.Caption = "Data reg."
        Me.xpn_datreg.Enabled = True
        Me.xpn_datreg.FieldName = "xpn_datreg"
        Me.xpn_datreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_datreg.Name = "xpn_datreg"
        Me.xpn_datreg.NTSRepositoryComboBox = Nothing
        Me.xpn_datreg.NTSRepositoryItemCheck = Nothing
        Me.xpn_datreg.NTSRepositoryItemMemo = Nothing
        Me.xpn_datreg.NTSRepositoryItemText = Nothing
        Me.xpn_datreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_datreg.OptionsFilter.AllowFilter = False
        Me.xpn_datreg.Visible = True
        Me.xpn_datreg.VisibleIndex = 0
        Me.xpn_datreg.Width = 70
        '
        'xpn_numreg
        '
        Me.xpn_numreg.AppearanceCell.Options.UseBackColor = True
        Me.xpn_numreg.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_numreg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_numreg.Caption = "N.reg."
        Me.xpn_numreg.Enabled = True
        Me.xpn_numreg.FieldName = "xpn_numreg"
        Me.xpn_numreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_numreg.Name = "xpn_numreg"
        Me.xpn_numreg.NTSRepositoryComboBox = Nothing
        Me.xpn_numreg.NTSRepositoryItemCheck = Nothing
        Me.xpn_numreg.NTSRepositoryItemMemo = Nothing
        Me.xpn_numreg.NTSRepositoryItemText = Nothing
        Me.xpn_numreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_numreg.OptionsFilter.AllowFilter = False
        Me.xpn_numreg.Visible = True
        Me.xpn_numreg.VisibleIndex = 1
        Me.xpn_numreg.Width = 70
        '
        'xpn_causale
        '
        Me.xpn_causale.AppearanceCell.Options.UseBackColor = True
        Me.xpn_causale.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_causale.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_causale.Caption = "Caus."
        Me.xpn_causale.Enabled = True
        Me.xpn_causale.FieldName = "xpn_causale"
        Me.xpn_causale.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_causale.Name = "xpn_causale"
        Me.xpn_causale.NTSRepositoryComboBox = Nothing
        Me.xpn_causale.NTSRepositoryItemCheck = Nothing
        Me.xpn_causale.NTSRepositoryItemMemo = Nothing
        Me.xpn_causale.NTSRepositoryItemText = Nothing
        Me.xpn_causale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_causale.OptionsFilter.AllowFilter = False
        Me.xpn_causale.Visible = True
        Me.xpn_causale.VisibleIndex = 2
        Me.xpn_causale.Width = 70
        '
        'xxx_causale
        '
        Me.xxx_causale.AppearanceCell.Options.UseBackColor = True
        Me.xxx_causale.AppearanceCell.Options.UseTextOptions = True
        Me.xxx_causale.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxx_causale.Caption = "Des.Caus."
        Me.xxx_causale.Enabled = True
        Me.xxx_causale.FieldName = "xxx_causale"
        Me.xxx_causale.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxx_causale.Name = "xxx_causale"
        Me.xxx_causale.NTSRepositoryComboBox = Nothing
        Me.xxx_causale.NTSRepositoryItemCheck = Nothing
        Me.xxx_causale.NTSRepositoryItemMemo = Nothing
        Me.xxx_causale.NTSRepositoryItemText = Nothing
        Me.xxx_causale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xxx_causale.OptionsFilter.AllowFilter = False
        Me.xxx_causale.Visible = True
        Me.xxx_causale.VisibleIndex = 3
        Me.xxx_causale.Width = 70
        '
        'xpn_integr
        '
        Me.xpn_integr.AppearanceCell.Options.UseBackColor = True
        Me.xpn_integr.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_integr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_integr.Caption = "Integr"
        Me.xpn_integr.Enabled = True
        Me.xpn_integr.FieldName = "xpn_integr"
        Me.xpn_integr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_integr.Name = "xpn_integr"
        Me.xpn_integr.NTSRepositoryComboBox = Nothing
        Me.xpn_integr.NTSRepositoryItemCheck = Nothing
        Me.xpn_integr.NTSRepositoryItemMemo = Nothing
        Me.xpn_integr.NTSRepositoryItemText = Nothing
        Me.xpn_integr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_integr.OptionsFilter.AllowFilter = False
        Me.xpn_integr.Visible = True
        Me.xpn_integr.VisibleIndex = 4
        Me.xpn_integr.Width = 70
        '
        'xpn_conto
        '
        Me.xpn_conto.AppearanceCell.Options.UseBackColor = True
        Me.xpn_conto.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_conto.Caption = "Conto"
        Me.xpn_conto.Enabled = True
        Me.xpn_conto.FieldName = "xpn_conto"
        Me.xpn_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_conto.Name = "xpn_conto"
        Me.xpn_conto.NTSRepositoryComboBox = Nothing
        Me.xpn_conto.NTSRepositoryItemCheck = Nothing
        Me.xpn_conto.NTSRepositoryItemMemo = Nothing
        Me.xpn_conto.NTSRepositoryItemText = Nothing
        Me.xpn_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_conto.OptionsFilter.AllowFilter = False
        Me.xpn_conto.Visible = True
        Me.xpn_conto.VisibleIndex = 5
        Me.xpn_conto.Width = 70
        '
        'xxx_conto
        '
        Me.xxx_conto.AppearanceCell.Options.UseBackColor = True
        Me.xxx_conto.AppearanceCell.Options.UseTextOptions = True
        Me.xxx_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxx_conto.Caption = "Descr. conto"
        Me.xxx_conto.Enabled = True
        Me.xxx_conto.FieldName = "xxx_conto"
        Me.xxx_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxx_conto.Name = "xxx_conto"
        Me.xxx_conto.NTSRepositoryComboBox = Nothing
        Me.xxx_conto.NTSRepositoryItemCheck = Nothing
        Me.xxx_conto.NTSRepositoryItemMemo = Nothing
        Me.xxx_conto.NTSRepositoryItemText = Nothing
        Me.xxx_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xxx_conto.OptionsFilter.AllowFilter = False
        Me.xxx_conto.Visible = True
        Me.xxx_conto.VisibleIndex = 6
        Me.xxx_conto.Width = 70
        '
        'xpn_descr
        '
        Me.xpn_descr.AppearanceCell.Options.UseBackColor = True
        Me.xpn_descr.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_descr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_descr.Caption = "Descrizione"
        Me.xpn_descr.Enabled = True
        Me.xpn_descr.FieldName = "xpn_descr"
        Me.xpn_descr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_descr.Name = "xpn_descr"
        Me.xpn_descr.NTSRepositoryComboBox = Nothing
        Me.xpn_descr.NTSRepositoryItemCheck = Nothing
        Me.xpn_descr.NTSRepositoryItemMemo = Nothing
        Me.xpn_descr.NTSRepositoryItemText = Nothing
        Me.xpn_descr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_descr.OptionsFilter.AllowFilter = False
        Me.xpn_descr.Visible = True
        Me.xpn_descr.VisibleIndex = 7
        Me.xpn_descr.Width = 70
        '
        'xpn_numdoc
        '
        Me.xpn_numdoc.AppearanceCell.Options.UseBackColor = True
        Me.xpn_numdoc.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_numdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_numdoc.Caption = "Doc. n."
        Me.xpn_numdoc.Enabled = True
        Me.xpn_numdoc.FieldName = "xpn_numdoc"
        Me.xpn_numdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_numdoc.Name = "xpn_numdoc"
        Me.xpn_numdoc.NTSRepositoryComboBox = Nothing
        Me.xpn_numdoc.NTSRepositoryItemCheck = Nothing
        Me.xpn_numdoc.NTSRepositoryItemMemo = Nothing
        Me.xpn_numdoc.NTSRepositoryItemText = Nothing
        Me.xpn_numdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_numdoc.OptionsFilter.AllowFilter = False
        Me.xpn_numdoc.Visible = True
        Me.xpn_numdoc.VisibleIndex = 8
        Me.xpn_numdoc.Width = 70
        '
        'xpn_alfdoc
        '
        Me.xpn_alfdoc.AppearanceCell.Options.UseBackColor = True
        Me.xpn_alfdoc.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_alfdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_alfdoc.Caption = "Doc. serie"
        Me.xpn_alfdoc.Enabled = True
        Me.xpn_alfdoc.FieldName = "xpn_alfdoc"
        Me.xpn_alfdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_alfdoc.Name = "xpn_alfdoc"
        Me.xpn_alfdoc.NTSRepositoryComboBox = Nothing
        Me.xpn_alfdoc.NTSRepositoryItemCheck = Nothing
        Me.xpn_alfdoc.NTSRepositoryItemMemo = Nothing
        Me.xpn_alfdoc.NTSRepositoryItemText = Nothing
        Me.xpn_alfdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_alfdoc.OptionsFilter.AllowFilter = False
        Me.xpn_alfdoc.Visible = True
        Me.xpn_alfdoc.VisibleIndex = 9
        Me.xpn_alfdoc.Width = 70
        '
        'xpn_datdoc
        '
        Me.xpn_datdoc.AppearanceCell.Options.UseBackColor = True
        Me.xpn_datdoc.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_datdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_datdoc.Caption = "Doc. data"
        Me.xpn_datdoc.Enabled = True
        Me.xpn_datdoc.FieldName = "xpn_datdoc"
        Me.xpn_datdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_datdoc.Name = "xpn_datdoc"
        Me.xpn_datdoc.NTSRepositoryComboBox = Nothing
        Me.xpn_datdoc.NTSRepositoryItemCheck = Nothing
        Me.xpn_datdoc.NTSRepositoryItemMemo = Nothing
        Me.xpn_datdoc.NTSRepositoryItemText = Nothing
        Me.xpn_datdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_datdoc.OptionsFilter.AllowFilter = False
        Me.xpn_datdoc.Visible = True
        Me.xpn_datdoc.VisibleIndex = 10
        Me.xpn_datdoc.Width = 70
        '
        'xpn_dare
        '
        Me.xpn_dare.AppearanceCell.Options.UseBackColor = True
        Me.xpn_dare.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_dare.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_dare.Caption = "Dare"
        Me.xpn_dare.Enabled = True
        Me.xpn_dare.FieldName = "xpn_dare"
        Me.xpn_dare.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_dare.Name = "xpn_dare"
        Me.xpn_dare.NTSRepositoryComboBox = Nothing
        Me.xpn_dare.NTSRepositoryItemCheck = Nothing
        Me.xpn_dare.NTSRepositoryItemMemo = Nothing
        Me.xpn_dare.NTSRepositoryItemText = Nothing
        Me.xpn_dare.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_dare.OptionsFilter.AllowFilter = False
        Me.xpn_dare.Visible = True
        Me.xpn_dare.VisibleIndex = 11
        Me.xpn_dare.Width = 70
        '
        'xpn_avere
        '
        Me.xpn_avere.AppearanceCell.Options.UseBackColor = True
        Me.xpn_avere.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_avere.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_avere.Caption = "Avere"
        Me.xpn_avere.Enabled = True
        Me.xpn_avere.FieldName = "xpn_avere"
        Me.xpn_avere.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_avere.Name = "xpn_avere"
        Me.xpn_avere.NTSRepositoryComboBox = Nothing
        Me.xpn_avere.NTSRepositoryItemCheck = Nothing
        Me.xpn_avere.NTSRepositoryItemMemo = Nothing
        Me.xpn_avere.NTSRepositoryItemText = Nothing
        Me.xpn_avere.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_avere.OptionsFilter.AllowFilter = False
        Me.xpn_avere.Visible = True
        Me.xpn_avere.VisibleIndex = 12
        Me.xpn_avere.Width = 70
        '
        'xpn_annpar
        '
        Me.xpn_annpar.AppearanceCell.Options.UseBackColor = True
        Me.xpn_annpar.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_annpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_annpar.Caption = "Part. anno"
        Me.xpn_annpar.Enabled = True
        Me.xpn_annpar.FieldName = "xpn_annpar"
        Me.xpn_annpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_annpar.Name = "xpn_annpar"
        Me.xpn_annpar.NTSRepositoryComboBox = Nothing
        Me.xpn_annpar.NTSRepositoryItemCheck = Nothing
        Me.xpn_annpar.NTSRepositoryItemMemo = Nothing
        Me.xpn_annpar.NTSRepositoryItemText = Nothing
        Me.xpn_annpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_annpar.OptionsFilter.AllowFilter = False
        Me.xpn_annpar.Visible = True
        Me.xpn_annpar.VisibleIndex = 13
        Me.xpn_annpar.Width = 70
        '
        'xpn_alfpar
        '
        Me.xpn_alfpar.AppearanceCell.Options.UseBackColor = True
        Me.xpn_alfpar.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_alfpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_alfpar.Caption = "Part. serie"
        Me.xpn_alfpar.Enabled = True
        Me.xpn_alfpar.FieldName = "xpn_alfpar"
        Me.xpn_alfpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_alfpar.Name = "xpn_alfpar"
        Me.xpn_alfpar.NTSRepositoryComboBox = Nothing
        Me.xpn_alfpar.NTSRepositoryItemCheck = Nothing
        Me.xpn_alfpar.NTSRepositoryItemMemo = Nothing
        Me.xpn_alfpar.NTSRepositoryItemText = Nothing
        Me.xpn_alfpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_alfpar.OptionsFilter.AllowFilter = False
        Me.xpn_alfpar.Visible = True
        Me.xpn_alfpar.VisibleIndex = 14
        Me.xpn_alfpar.Width = 70
        '
        'xpn_numpar
        '
        Me.xpn_numpar.AppearanceCell.Options.UseBackColor = True
        Me.xpn_numpar.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_numpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_numpar.Caption = "Part. n."
        Me.xpn_numpar.Enabled = True
        Me.xpn_numpar.FieldName = "xpn_numpar"
        Me.xpn_numpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_numpar.Name = "xpn_numpar"
        Me.xpn_numpar.NTSRepositoryComboBox = Nothing
        Me.xpn_numpar.NTSRepositoryItemCheck = Nothing
        Me.xpn_numpar.NTSRepositoryItemMemo = Nothing
        Me.xpn_numpar.NTSRepositoryItemText = Nothing
        Me.xpn_numpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_numpar.OptionsFilter.AllowFilter = False
        Me.xpn_numpar.Visible = True
        Me.xpn_numpar.VisibleIndex = 15
        Me.xpn_numpar.Width = 70
        '
        'xpn_alfpro
        '
        Me.xpn_alfpro.AppearanceCell.Options.UseBackColor = True
        Me.xpn_alfpro.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_alfpro.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_alfpro.Caption = "Alf.prot"
        Me.xpn_alfpro.Enabled = True
        Me.xpn_alfpro.FieldName = "xpn_alfpro"
        Me.xpn_alfpro.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_alfpro.Name = "xpn_alfpro"
        Me.xpn_alfpro.NTSRepositoryComboBox = Nothing
        Me.xpn_alfpro.NTSRepositoryItemCheck = Nothing
        Me.xpn_alfpro.NTSRepositoryItemMemo = Nothing
        Me.xpn_alfpro.NTSRepositoryItemText = Nothing
        Me.xpn_alfpro.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_alfpro.OptionsFilter.AllowFilter = False
        Me.xpn_alfpro.Visible = True
        Me.xpn_alfpro.VisibleIndex = 16
        Me.xpn_alfpro.Width = 70
        '
        'xpn_numpro
        '
        Me.xpn_numpro.AppearanceCell.Options.UseBackColor = True
        Me.xpn_numpro.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_numpro.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_numpro.Caption = "Num. prot."
        Me.xpn_numpro.Enabled = True
        Me.xpn_numpro.FieldName = "xpn_numpro"
        Me.xpn_numpro.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_numpro.Name = "xpn_numpro"
        Me.xpn_numpro.NTSRepositoryComboBox = Nothing
        Me.xpn_numpro.NTSRepositoryItemCheck = Nothing
        Me.xpn_numpro.NTSRepositoryItemMemo = Nothing
        Me.xpn_numpro.NTSRepositoryItemText = Nothing
        Me.xpn_numpro.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_numpro.OptionsFilter.AllowFilter = False
        Me.xpn_numpro.Visible = True
        Me.xpn_numpro.VisibleIndex = 17
        Me.xpn_numpro.Width = 70
        '
        'xpn_escomp
        '
        Me.xpn_escomp.AppearanceCell.Options.UseBackColor = True
        Me.xpn_escomp.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_escomp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_escomp.Caption = "Es. comp."
        Me.xpn_escomp.Enabled = True
        Me.xpn_escomp.FieldName = "xpn_escomp"
        Me.xpn_escomp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_escomp.Name = "xpn_escomp"
        Me.xpn_escomp.NTSRepositoryComboBox = Nothing
        Me.xpn_escomp.NTSRepositoryItemCheck = Nothing
        Me.xpn_escomp.NTSRepositoryItemMemo = Nothing
        Me.xpn_escomp.NTSRepositoryItemText = Nothing
        Me.xpn_escomp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_escomp.OptionsFilter.AllowFilter = False
        Me.xpn_escomp.Visible = True
        Me.xpn_escomp.VisibleIndex = 18
        Me.xpn_escomp.Width = 70
        '
        'xpn_opnome
        '
        Me.xpn_opnome.AppearanceCell.Options.UseBackColor = True
        Me.xpn_opnome.AppearanceCell.Options.UseTextOptions = True
        Me.xpn_opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xpn_opnome.Caption = "Operatore"
        Me.xpn_opnome.Enabled = True
        Me.xpn_opnome.FieldName = "xpn_opnome"
        Me.xpn_opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xpn_opnome.Name = "xpn_opnome"
        Me.xpn_opnome.NTSRepositoryComboBox = Nothing
        Me.xpn_opnome.NTSRepositoryItemCheck = Nothing
        Me.xpn_opnome.NTSRepositoryItemMemo = Nothing
        Me.xpn_opnome.NTSRepositoryItemText = Nothing
        Me.xpn_opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xpn_opnome.OptionsFilter.AllowFilter = False
        Me.xpn_opnome.Visible = True
        Me.xpn_opnome.VisibleIndex = 19
        Me.xpn_opnome.Width = 70
        '
        'pnFiltTop
        '
        Me.pnFiltTop.AllowDrop = True
        Me.pnFiltTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnFiltTop.Appearance.Options.UseBackColor = True
        Me.pnFiltTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnFiltTop.Controls.Add(Me.NtsLabel2)
        Me.pnFiltTop.Controls.Add(Me.lbFiltCauc)
        Me.pnFiltTop.Controls.Add(Me.edFiltConto)
        Me.pnFiltTop.Controls.Add(Me.lbFiltDate)
        Me.pnFiltTop.Controls.Add(Me.edFiltDataDa)
        Me.pnFiltTop.Controls.Add(Me.edFiltCauc)
        Me.pnFiltTop.Controls.Add(Me.cbFiltTipo)
        Me.pnFiltTop.Controls.Add(Me.edFiltDataA)
        Me.pnFiltTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnFiltTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnFiltTop.Location = New System.Drawing.Point(2, 22)
        Me.pnFiltTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnFiltTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnFiltTop.Name = "pnFiltTop"
        Me.pnFiltTop.NTSActiveTrasparency = True
        Me.pnFiltTop.Size = New System.Drawing.Size(216, 37)
        Me.pnFiltTop.TabIndex = 8
        Me.pnFiltTop.Text = "NtsPanel1"
        '
        'NtsLabel2
        '
        Me.NtsLabel2.AutoSize = True
        Me.NtsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel2.Location = New System.Drawing.Point(592, 10)
        Me.NtsLabel2.Name = "NtsLabel2"
        Me.NtsLabel2.NTSDbField = ""
        Me.NtsLabel2.Size = New System.Drawing.Size(36, 13)
        Me.NtsLabel2.TabIndex = 30
        Me.NtsLabel2.Text = "Conto"
        Me.NtsLabel2.Tooltip = ""
        Me.NtsLabel2.UseMnemonic = False
        '
        'lbFiltCauc
        '
        Me.lbFiltCauc.AutoSize = True
        Me.lbFiltCauc.BackColor = System.Drawing.Color.Transparent
        Me.lbFiltCauc.Location = New System.Drawing.Point(462, 10)
        Me.lbFiltCauc.Name = "lbFiltCauc"
        Me.lbFiltCauc.NTSDbField = ""
        Me.lbFiltCauc.Size = New System.Drawing.Size(45, 13)
        Me.lbFiltCauc.TabIndex = 29
        Me.lbFiltCauc.Text = "Causale"
        Me.lbFiltCauc.Tooltip = ""
        Me.lbFiltCauc.UseMnemonic = False
        '
        'edFiltConto
        '
        Me.edFiltConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFiltConto.EditValue = "0"
        Me.edFiltConto.Location = New System.Drawing.Point(633, 7)
        Me.edFiltConto.Name = "edFiltConto"
        Me.edFiltConto.NTSDbField = ""
        Me.edFiltConto.NTSFormat = "0"
        Me.edFiltConto.NTSForzaVisZoom = False
        Me.edFiltConto.NTSOldValue = ""
        Me.edFiltConto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edFiltConto.Properties.Appearance.Options.UseBackColor = True
        Me.edFiltConto.Properties.Appearance.Options.UseTextOptions = True
        Me.edFiltConto.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edFiltConto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFiltConto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFiltConto.Properties.AutoHeight = False
        Me.edFiltConto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edFiltConto.Properties.MaxLength = 65536
        Me.edFiltConto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFiltConto.Size = New System.Drawing.Size(104, 20)
        Me.edFiltConto.TabIndex = 28
        '
        'lbFiltDate
        '
        Me.lbFiltDate.AutoSize = True
        Me.lbFiltDate.BackColor = System.Drawing.Color.Transparent
        Me.lbFiltDate.Location = New System.Drawing.Point(197, 10)
        Me.lbFiltDate.Name = "lbFiltDate"
        Me.lbFiltDate.NTSDbField = ""
        Me.lbFiltDate.Size = New System.Drawing.Size(62, 13)
        Me.lbFiltDate.TabIndex = 27
        Me.lbFiltDate.Text = "Da / A data"
        Me.lbFiltDate.Tooltip = ""
        Me.lbFiltDate.UseMnemonic = False
        '
        'edFiltDataDa
        '
        Me.edFiltDataDa.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFiltDataDa.EditValue = "01/01/1900"
        Me.edFiltDataDa.Location = New System.Drawing.Point(265, 7)
        Me.edFiltDataDa.Name = "edFiltDataDa"
        Me.edFiltDataDa.NTSDbField = ""
        Me.edFiltDataDa.NTSForzaVisZoom = False
        Me.edFiltDataDa.NTSOldValue = "01/01/1900"
        Me.edFiltDataDa.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edFiltDataDa.Properties.Appearance.Options.UseBackColor = True
        Me.edFiltDataDa.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFiltDataDa.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFiltDataDa.Properties.AutoHeight = False
        Me.edFiltDataDa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edFiltDataDa.Properties.MaxLength = 65536
        Me.edFiltDataDa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFiltDataDa.Size = New System.Drawing.Size(89, 20)
        Me.edFiltDataDa.TabIndex = 24
        '
        'edFiltCauc
        '
        Me.edFiltCauc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFiltCauc.EditValue = "0"
        Me.edFiltCauc.Location = New System.Drawing.Point(511, 7)
        Me.edFiltCauc.Name = "edFiltCauc"
        Me.edFiltCauc.NTSDbField = ""
        Me.edFiltCauc.NTSFormat = "0"
        Me.edFiltCauc.NTSForzaVisZoom = False
        Me.edFiltCauc.NTSOldValue = ""
        Me.edFiltCauc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edFiltCauc.Properties.Appearance.Options.UseBackColor = True
        Me.edFiltCauc.Properties.Appearance.Options.UseTextOptions = True
        Me.edFiltCauc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edFiltCauc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFiltCauc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFiltCauc.Properties.AutoHeight = False
        Me.edFiltCauc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edFiltCauc.Properties.MaxLength = 65536
        Me.edFiltCauc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFiltCauc.Size = New System.Drawing.Size(71, 20)
        Me.edFiltCauc.TabIndex = 23
        '
        'cbFiltTipo
        '
        Me.cbFiltTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbFiltTipo.DataSource = Nothing
        Me.cbFiltTipo.DisplayMember = ""
        Me.cbFiltTipo.Location = New System.Drawing.Point(3, 7)
        Me.cbFiltTipo.Name = "cbFiltTipo"
        Me.cbFiltTipo.NTSDbField = ""
        Me.cbFiltTipo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbFiltTipo.Properties.Appearance.Options.UseBackColor = True
        Me.cbFiltTipo.Properties.AutoHeight = False
        Me.cbFiltTipo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFiltTipo.Properties.DropDownRows = 30
        Me.cbFiltTipo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbFiltTipo.SelectedValue = ""
        Me.cbFiltTipo.Size = New System.Drawing.Size(188, 20)
        Me.cbFiltTipo.TabIndex = 8
        Me.cbFiltTipo.ValueMember = ""
        '
        'edFiltDataA
        '
        Me.edFiltDataA.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFiltDataA.EditValue = "31/12/2099"
        Me.edFiltDataA.Location = New System.Drawing.Point(360, 7)
        Me.edFiltDataA.Name = "edFiltDataA"
        Me.edFiltDataA.NTSDbField = ""
        Me.edFiltDataA.NTSForzaVisZoom = False
        Me.edFiltDataA.NTSOldValue = "31/12/2099"
        Me.edFiltDataA.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edFiltDataA.Properties.Appearance.Options.UseBackColor = True
        Me.edFiltDataA.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFiltDataA.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFiltDataA.Properties.AutoHeight = False
        Me.edFiltDataA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edFiltDataA.Properties.MaxLength = 65536
        Me.edFiltDataA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFiltDataA.Size = New System.Drawing.Size(89, 20)
        Me.edFiltDataA.TabIndex = 25
        '
        'pnDocumento
        '
        Me.pnDocumento.AllowDrop = True
        Me.pnDocumento.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnDocumento.Appearance.Options.UseBackColor = True
        Me.pnDocumento.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnDocumento.Controls.Add(Me.cmdDich)
        Me.pnDocumento.Controls.Add(Me.edCambio)
        Me.pnDocumento.Controls.Add(Me.lbValuta)
        Me.pnDocumento.Controls.Add(Me.lbCambio)
        Me.pnDocumento.Controls.Add(Me.edValuta)
        Me.pnDocumento.Controls.Add(Me.lbValutalabel)
        Me.pnDocumento.Controls.Add(Me.lbDatdoc)
        Me.pnDocumento.Controls.Add(Me.edDatdoc)
        Me.pnDocumento.Controls.Add(Me.edNumdoc)
        Me.pnDocumento.Controls.Add(Me.edAlfdoc)
        Me.pnDocumento.Controls.Add(Me.lbNumdoc)
        Me.pnDocumento.Controls.Add(Me.cmdDescr)
        Me.pnDocumento.Controls.Add(Me.edDescr)
        Me.pnDocumento.Controls.Add(Me.lbDescrlabel)
        Me.pnDocumento.Controls.Add(Me.lbCausale)
        Me.pnDocumento.Controls.Add(Me.edCausale)
        Me.pnDocumento.Controls.Add(Me.lbCausalelabel)
        Me.pnDocumento.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnDocumento.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDocumento.Location = New System.Drawing.Point(0, 30)
        Me.pnDocumento.Name = "pnDocumento"
        Me.pnDocumento.NTSActiveTrasparency = True
        Me.pnDocumento.Size = New System.Drawing.Size(772, 47)
        Me.pnDocumento.TabIndex = 8
        Me.pnDocumento.Text = "NtsPanel1"
        '
        'cmdDich
        '
        Me.cmdDich.ImagePath = ""
        Me.cmdDich.ImageText = ""
    End Sub
End Class
