Partial Public Class FRMCGPRIN
  Inherits FRM__CHIL

#Region " Windows Form Designer generated code "
  Private Sub InitializeComponentPart3()

    Me.pn_datini.Visible = True
    Me.pn_datini.VisibleIndex = 6
    Me.pn_datfin.AppearanceCell.Options.UseBackColor = True
    Me.pn_datfin.AppearanceCell.Options.UseTextOptions = True
    Me.pn_datfin.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_datfin.Caption = "A data comp."
    Me.pn_datfin.Enabled = True
    Me.pn_datfin.FieldName = "pn_datfin"
    Me.pn_datfin.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_datfin.Name = "pn_datfin"
    Me.pn_datfin.NTSRepositoryComboBox = Nothing
    Me.pn_datfin.NTSRepositoryItemCheck = Nothing
    Me.pn_datfin.NTSRepositoryItemMemo = Nothing
    Me.pn_datfin.NTSRepositoryItemText = Nothing
    Me.pn_datfin.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_datfin.OptionsFilter.AllowFilter = False
    Me.pn_datfin.Visible = True
    Me.pn_datfin.VisibleIndex = 7
    Me.pn_dtvaluta.AppearanceCell.Options.UseBackColor = True
    Me.pn_dtvaluta.AppearanceCell.Options.UseTextOptions = True
    Me.pn_dtvaluta.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_dtvaluta.Caption = "Data valuta"
    Me.pn_dtvaluta.Enabled = True
    Me.pn_dtvaluta.FieldName = "pn_dtvaluta"
    Me.pn_dtvaluta.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_dtvaluta.Name = "pn_dtvaluta"
    Me.pn_dtvaluta.NTSRepositoryComboBox = Nothing
    Me.pn_dtvaluta.NTSRepositoryItemCheck = Nothing
    Me.pn_dtvaluta.NTSRepositoryItemMemo = Nothing
    Me.pn_dtvaluta.NTSRepositoryItemText = Nothing
    Me.pn_dtvaluta.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_dtvaluta.OptionsFilter.AllowFilter = False
    Me.pn_dtvaluta.Visible = True
    Me.pn_dtvaluta.VisibleIndex = 8
    Me.pn_descr.AppearanceCell.Options.UseBackColor = True
    Me.pn_descr.AppearanceCell.Options.UseTextOptions = True
    Me.pn_descr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_descr.Caption = "Descr. suppl."
    Me.pn_descr.Enabled = True
    Me.pn_descr.FieldName = "pn_descr"
    Me.pn_descr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_descr.Name = "pn_descr"
    Me.pn_descr.NTSRepositoryComboBox = Nothing
    Me.pn_descr.NTSRepositoryItemCheck = Nothing
    Me.pn_descr.NTSRepositoryItemMemo = Nothing
    Me.pn_descr.NTSRepositoryItemText = Nothing
    Me.pn_descr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_descr.OptionsFilter.AllowFilter = False
    Me.pn_descr.Visible = True
    Me.pn_descr.VisibleIndex = 9
    Me.pn_numpar.AppearanceCell.Options.UseBackColor = True
    Me.pn_numpar.AppearanceCell.Options.UseTextOptions = True
    Me.pn_numpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_numpar.Caption = "Num. partita"
    Me.pn_numpar.Enabled = True
    Me.pn_numpar.FieldName = "pn_numpar"
    Me.pn_numpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_numpar.Name = "pn_numpar"
    Me.pn_numpar.NTSRepositoryComboBox = Nothing
    Me.pn_numpar.NTSRepositoryItemCheck = Nothing
    Me.pn_numpar.NTSRepositoryItemMemo = Nothing
    Me.pn_numpar.NTSRepositoryItemText = Nothing
    Me.pn_numpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_numpar.OptionsFilter.AllowFilter = False
    Me.pn_numpar.Visible = True
    Me.pn_numpar.VisibleIndex = 10
    Me.pn_controp.AppearanceCell.Options.UseBackColor = True
    Me.pn_controp.AppearanceCell.Options.UseTextOptions = True
    Me.pn_controp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_controp.Caption = "Controp."
    Me.pn_controp.Enabled = True
    Me.pn_controp.FieldName = "pn_controp"
    Me.pn_controp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_controp.Name = "pn_controp"
    Me.pn_controp.NTSRepositoryComboBox = Nothing
    Me.pn_controp.NTSRepositoryItemCheck = Nothing
    Me.pn_controp.NTSRepositoryItemMemo = Nothing
    Me.pn_controp.NTSRepositoryItemText = Nothing
    Me.pn_controp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_controp.OptionsFilter.AllowFilter = False
    Me.pn_controp.Visible = True
    Me.pn_controp.VisibleIndex = 11
    Me.xx_descontrop.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me.xx_descontrop.AppearanceCell.Options.UseBackColor = True
    Me.xx_descontrop.AppearanceCell.Options.UseTextOptions = True
    Me.xx_descontrop.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_descontrop.Caption = "Descr. controp."
    Me.xx_descontrop.Enabled = False
    Me.xx_descontrop.FieldName = "xx_descontrop"
    Me.xx_descontrop.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_descontrop.Name = "xx_descontrop"
    Me.xx_descontrop.NTSRepositoryComboBox = Nothing
    Me.xx_descontrop.NTSRepositoryItemCheck = Nothing
    Me.xx_descontrop.NTSRepositoryItemMemo = Nothing
    Me.xx_descontrop.NTSRepositoryItemText = Nothing
    Me.xx_descontrop.OptionsColumn.AllowEdit = False
    Me.xx_descontrop.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_descontrop.OptionsColumn.ReadOnly = True
    Me.xx_descontrop.OptionsFilter.AllowFilter = False
    Me.xx_descontrop.Visible = True
    Me.xx_descontrop.VisibleIndex = 12
    Me.pn_alfpar.AppearanceCell.Options.UseBackColor = True
    Me.pn_alfpar.AppearanceCell.Options.UseTextOptions = True
    Me.pn_alfpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_alfpar.Caption = "Serie partita"
    Me.pn_alfpar.Enabled = True
    Me.pn_alfpar.FieldName = "pn_alfpar"
    Me.pn_alfpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_alfpar.Name = "pn_alfpar"
    Me.pn_alfpar.NTSRepositoryComboBox = Nothing
    Me.pn_alfpar.NTSRepositoryItemCheck = Nothing
    Me.pn_alfpar.NTSRepositoryItemMemo = Nothing
    Me.pn_alfpar.NTSRepositoryItemText = Nothing
    Me.pn_alfpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_alfpar.OptionsFilter.AllowFilter = False
    Me.pn_alfpar.Visible = True
    Me.pn_alfpar.VisibleIndex = 13
    Me.pn_annpar.AppearanceCell.Options.UseBackColor = True
    Me.pn_annpar.AppearanceCell.Options.UseTextOptions = True
    Me.pn_annpar.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_annpar.Caption = "Anno partita"
    Me.pn_annpar.Enabled = True
    Me.pn_annpar.FieldName = "pn_annpar"
    Me.pn_annpar.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_annpar.Name = "pn_annpar"
    Me.pn_annpar.NTSRepositoryComboBox = Nothing
    Me.pn_annpar.NTSRepositoryItemCheck = Nothing
    Me.pn_annpar.NTSRepositoryItemMemo = Nothing
    Me.pn_annpar.NTSRepositoryItemText = Nothing
    Me.pn_annpar.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_annpar.OptionsFilter.AllowFilter = False
    Me.pn_annpar.Visible = True
    Me.pn_annpar.VisibleIndex = 14
    Me.xx_desriga.AppearanceCell.Options.UseBackColor = True
    Me.xx_desriga.AppearanceCell.Options.UseTextOptions = True
    Me.xx_desriga.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_desriga.Caption = "Descr. riga"
    Me.xx_desriga.Enabled = False
    Me.xx_desriga.FieldName = "xx_desriga"
    Me.xx_desriga.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_desriga.Name = "xx_desriga"
    Me.xx_desriga.NTSRepositoryComboBox = Nothing
    Me.xx_desriga.NTSRepositoryItemCheck = Nothing
    Me.xx_desriga.NTSRepositoryItemMemo = Nothing
    Me.xx_desriga.NTSRepositoryItemText = Nothing
    Me.xx_desriga.OptionsColumn.AllowEdit = False
    Me.xx_desriga.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_desriga.OptionsColumn.ReadOnly = True
    Me.xx_desriga.OptionsFilter.AllowFilter = False
    Me.xx_desriga.Visible = True
    Me.xx_desriga.VisibleIndex = 15
    Me.pn_descauc.AppearanceCell.Options.UseBackColor = True
    Me.pn_descauc.AppearanceCell.Options.UseTextOptions = True
    Me.pn_descauc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_descauc.Caption = "Descr. causale"
    Me.pn_descauc.Enabled = True
    Me.pn_descauc.FieldName = "pn_descauc"
    Me.pn_descauc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_descauc.Name = "pn_descauc"
    Me.pn_descauc.NTSRepositoryComboBox = Nothing
    Me.pn_descauc.NTSRepositoryItemCheck = Nothing
    Me.pn_descauc.NTSRepositoryItemMemo = Nothing
    Me.pn_descauc.NTSRepositoryItemText = Nothing
    Me.pn_descauc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_descauc.OptionsFilter.AllowFilter = False
    Me.pn_descauc.Visible = True
    Me.pn_descauc.VisibleIndex = 16
    Me.pn_codvalu.AppearanceCell.Options.UseBackColor = True
    Me.pn_codvalu.AppearanceCell.Options.UseTextOptions = True
    Me.pn_codvalu.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_codvalu.Caption = "Valuta"
    Me.pn_codvalu.Enabled = True
    Me.pn_codvalu.FieldName = "pn_codvalu"
    Me.pn_codvalu.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_codvalu.Name = "pn_codvalu"
    Me.pn_codvalu.NTSRepositoryComboBox = Nothing
    Me.pn_codvalu.NTSRepositoryItemCheck = Nothing
    Me.pn_codvalu.NTSRepositoryItemMemo = Nothing
    Me.pn_codvalu.NTSRepositoryItemText = Nothing
    Me.pn_codvalu.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_codvalu.OptionsFilter.AllowFilter = False
    Me.pn_codvalu.Visible = True
    Me.pn_codvalu.VisibleIndex = 17
    Me.xx_desvalu.AppearanceCell.Options.UseBackColor = True
    Me.xx_desvalu.AppearanceCell.Options.UseTextOptions = True
    Me.xx_desvalu.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_desvalu.Caption = "Desc. valuta"
    Me.xx_desvalu.Enabled = False
    Me.xx_desvalu.FieldName = "xx_desvalu"
    Me.xx_desvalu.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_desvalu.Name = "xx_desvalu"
    Me.xx_desvalu.NTSRepositoryComboBox = Nothing
    Me.xx_desvalu.NTSRepositoryItemCheck = Nothing
    Me.xx_desvalu.NTSRepositoryItemMemo = Nothing
    Me.xx_desvalu.NTSRepositoryItemText = Nothing
    Me.xx_desvalu.OptionsColumn.AllowEdit = False
    Me.xx_desvalu.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_desvalu.OptionsColumn.ReadOnly = True
    Me.xx_desvalu.OptionsFilter.AllowFilter = False
    Me.xx_desvalu.Visible = True
    Me.xx_desvalu.VisibleIndex = 18
    Me.pn_cambio.AppearanceCell.Options.UseBackColor = True
    Me.pn_cambio.AppearanceCell.Options.UseTextOptions = True
    Me.pn_cambio.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_cambio.Caption = "Cambio"
    Me.pn_cambio.Enabled = True
    Me.pn_cambio.FieldName = "pn_cambio"
    Me.pn_cambio.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_cambio.Name = "pn_cambio"
    Me.pn_cambio.NTSRepositoryComboBox = Nothing
    Me.pn_cambio.NTSRepositoryItemCheck = Nothing
    Me.pn_cambio.NTSRepositoryItemMemo = Nothing
    Me.pn_cambio.NTSRepositoryItemText = Nothing
    Me.pn_cambio.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_cambio.OptionsFilter.AllowFilter = False
    Me.pn_cambio.Visible = True
    Me.pn_cambio.VisibleIndex = 19
    Me.pn_darave.AppearanceCell.Options.UseBackColor = True
    Me.pn_darave.AppearanceCell.Options.UseTextOptions = True
    Me.pn_darave.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_darave.Caption = "D/A"
    Me.pn_darave.Enabled = True
    Me.pn_darave.FieldName = "pn_darave"
    Me.pn_darave.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_darave.Name = "pn_darave"
    Me.pn_darave.NTSRepositoryComboBox = Nothing
    Me.pn_darave.NTSRepositoryItemCheck = Nothing
    Me.pn_darave.NTSRepositoryItemMemo = Nothing
    Me.pn_darave.NTSRepositoryItemText = Nothing
    Me.pn_darave.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_darave.OptionsFilter.AllowFilter = False
    Me.xx_impvalda.AppearanceCell.Options.UseBackColor = True
    Me.xx_impvalda.AppearanceCell.Options.UseTextOptions = True
    Me.xx_impvalda.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_impvalda.Caption = "Importo valuta"
    Me.xx_impvalda.Enabled = True
    Me.xx_impvalda.FieldName = "xx_impvalda"
    Me.xx_impvalda.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_impvalda.Name = "xx_impvalda"
    Me.xx_impvalda.NTSRepositoryComboBox = Nothing
    Me.xx_impvalda.NTSRepositoryItemCheck = Nothing
    Me.xx_impvalda.NTSRepositoryItemMemo = Nothing
    Me.xx_impvalda.NTSRepositoryItemText = Nothing
    Me.xx_impvalda.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_impvalda.OptionsFilter.AllowFilter = False
    Me.xx_importoda.AppearanceCell.Options.UseBackColor = True
    Me.xx_importoda.AppearanceCell.Options.UseTextOptions = True
    Me.xx_importoda.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_importoda.Caption = "Importo"
    Me.xx_importoda.Enabled = True
    Me.xx_importoda.FieldName = "xx_importoda"
    Me.xx_importoda.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_importoda.Name = "xx_importoda"
    Me.xx_importoda.NTSRepositoryComboBox = Nothing
    Me.xx_importoda.NTSRepositoryItemCheck = Nothing
    Me.xx_importoda.NTSRepositoryItemMemo = Nothing
    Me.xx_importoda.NTSRepositoryItemText = Nothing
    Me.xx_importoda.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_importoda.OptionsFilter.AllowFilter = False
    Me.pn_csriga.AppearanceCell.Options.UseBackColor = True
    Me.pn_csriga.AppearanceCell.Options.UseTextOptions = True
    Me.pn_csriga.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_csriga.Caption = "Num. riga causale"
    Me.pn_csriga.Enabled = False
    Me.pn_csriga.FieldName = "pn_csriga"
    Me.pn_csriga.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_csriga.Name = "pn_csriga"
    Me.pn_csriga.NTSRepositoryComboBox = Nothing
    Me.pn_csriga.NTSRepositoryItemCheck = Nothing
    Me.pn_csriga.NTSRepositoryItemMemo = Nothing
    Me.pn_csriga.NTSRepositoryItemText = Nothing
    Me.pn_csriga.OptionsColumn.AllowEdit = False
    Me.pn_csriga.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_csriga.OptionsColumn.ReadOnly = True
    Me.pn_csriga.OptionsFilter.AllowFilter = False
    Me.pn_movincp.AppearanceCell.Options.UseBackColor = True
    Me.pn_movincp.AppearanceCell.Options.UseTextOptions = True
    Me.pn_movincp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_movincp.Caption = "Tipo mov. inc/pag"
    Me.pn_movincp.Enabled = False
    Me.pn_movincp.FieldName = "pn_movincp"
    Me.pn_movincp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_movincp.Name = "pn_movincp"
    Me.pn_movincp.NTSRepositoryComboBox = Nothing
    Me.pn_movincp.NTSRepositoryItemCheck = Nothing
    Me.pn_movincp.NTSRepositoryItemMemo = Nothing
    Me.pn_movincp.NTSRepositoryItemText = Nothing
    Me.pn_movincp.OptionsColumn.AllowEdit = False
    Me.pn_movincp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_movincp.OptionsColumn.ReadOnly = True
    Me.pn_movincp.OptionsFilter.AllowFilter = False
    Me.pn_movcron.AppearanceCell.Options.UseBackColor = True
    Me.pn_movcron.AppearanceCell.Options.UseTextOptions = True
    Me.pn_movcron.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_movcron.Caption = "Tipo mov. cronologico"
    Me.pn_movcron.Enabled = False
    Me.pn_movcron.FieldName = "pn_movcron"
    Me.pn_movcron.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_movcron.Name = "pn_movcron"
    Me.pn_movcron.NTSRepositoryComboBox = Nothing
    Me.pn_movcron.NTSRepositoryItemCheck = Nothing
    Me.pn_movcron.NTSRepositoryItemMemo = Nothing
    Me.pn_movcron.NTSRepositoryItemText = Nothing
    Me.pn_movcron.OptionsColumn.AllowEdit = False
    Me.pn_movcron.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_movcron.OptionsColumn.ReadOnly = True
    Me.pn_movcron.OptionsFilter.AllowFilter = False
    Me.pn_codstsa.AppearanceCell.Options.UseBackColor = True
    Me.pn_codstsa.AppearanceCell.Options.UseTextOptions = True
    Me.pn_codstsa.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.pn_codstsa.Caption = "Codice punto att."
    Me.pn_codstsa.Enabled = True
    Me.pn_codstsa.FieldName = "pn_codstsa"
    Me.pn_codstsa.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.pn_codstsa.Name = "pn_codstsa"
    Me.pn_codstsa.NTSRepositoryComboBox = Nothing
    Me.pn_codstsa.NTSRepositoryItemCheck = Nothing
    Me.pn_codstsa.NTSRepositoryItemMemo = Nothing
    Me.pn_codstsa.NTSRepositoryItemText = Nothing
    Me.pn_codstsa.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.pn_codstsa.OptionsFilter.AllowFilter = False
    Me.xx_descss.AppearanceCell.Options.UseBackColor = True
    Me.xx_descss.AppearanceCell.Options.UseTextOptions = True
    Me.xx_descss.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_descss.Caption = "Descr. punto att."
    Me.xx_descss.Enabled = False
    Me.xx_descss.FieldName = "xx_descss"
    Me.xx_descss.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_descss.Name = "xx_descss"
    Me.xx_descss.NTSRepositoryComboBox = Nothing
    Me.xx_descss.NTSRepositoryItemCheck = Nothing
    Me.xx_descss.NTSRepositoryItemMemo = Nothing
    Me.xx_descss.NTSRepositoryItemText = Nothing
    Me.xx_descss.OptionsColumn.AllowEdit = False
    Me.xx_descss.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_descss.OptionsColumn.ReadOnly = True
    Me.xx_descss.OptionsFilter.AllowFilter = False
    Me.xx_tipoop.AppearanceCell.Options.UseBackColor = True
    Me.xx_tipoop.AppearanceCell.Options.UseTextOptions = True
    Me.xx_tipoop.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.xx_tipoop.Caption = "Tipo operatività"
    Me.xx_tipoop.Enabled = False
    Me.xx_tipoop.FieldName = "xx_tipoop"
    Me.xx_tipoop.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xx_tipoop.Name = "xx_tipoop"
    Me.xx_tipoop.NTSRepositoryComboBox = Nothing
    Me.xx_tipoop.NTSRepositoryItemCheck = Nothing
    Me.xx_tipoop.NTSRepositoryItemMemo = Nothing
    Me.xx_tipoop.NTSRepositoryItemText = Nothing
    Me.xx_tipoop.OptionsColumn.AllowEdit = False
    Me.xx_tipoop.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    Me.xx_tipoop.OptionsColumn.ReadOnly = True
    Me.xx_tipoop.OptionsFilter.AllowFilter = False
    '
    'pnIVA
    '
    Me.pnIVA.AllowDrop = True
    Me.pnIVA.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.pnIVA.Appearance.Options.UseBackColor = True
    Me.pnIVA.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
    Me.pnIVA.Controls.Add(Me.fmIVA)
    Me.pnIVA.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnIVA.Location = New System.Drawing.Point(0, 0)
    Me.pnIVA.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
    Me.pnIVA.LookAndFeel.UseDefaultLookAndFeel = False
    Me.pnIVA.Name = "pnIVA"
    Me.pnIVA.NTSActiveTrasparency = True
    Me.pnIVA.Size = New System.Drawing.Size(772, 219)
    Me.pnIVA.TabIndex = 8
    Me.pnIVA.Text = "NtsPanel3"
    '
    'fmIVA
    '
    Me.fmIVA.AllowDrop = True
    Me.fmIVA.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.fmIVA.Appearance.Options.UseBackColor = True
    Me.fmIVA.Controls.Add(Me.lbNota)
    Me.fmIVA.Controls.Add(Me.lbTotivalabel)
    Me.fmIVA.Controls.Add(Me.lbTotImplabel)
    Me.fmIVA.Controls.Add(Me.lbCompiva)
    Me.fmIVA.Controls.Add(Me.lbComplaf)
    Me.fmIVA.Controls.Add(Me.edTotiva)
    Me.fmIVA.Controls.Add(Me.edTotimp)
    Me.fmIVA.Controls.Add(Me.NtsPanel1)
    Me.fmIVA.Controls.Add(Me.NtsLabel5)
    Me.fmIVA.Controls.Add(Me.edDtcomPlaf)
    Me.fmIVA.Controls.Add(Me.grIva)
    Me.fmIVA.Controls.Add(Me.edDtcomIva)
    Me.fmIVA.Cursor = System.Windows.Forms.Cursors.Default
    Me.fmIVA.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fmIVA.Location = New System.Drawing.Point(0, 0)
    Me.fmIVA.Name = "fmIVA"
    Me.fmIVA.Size = New System.Drawing.Size(772, 219)
    Me.fmIVA.TabIndex = 6
    Me.fmIVA.Text = "Dati IVA:"
    '
    'lbNota
    '
    Me.lbNota.AutoSize = True
    Me.lbNota.BackColor = System.Drawing.Color.Transparent
    Me.lbNota.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbNota.Location = New System.Drawing.Point(628, 112)
    Me.lbNota.Name = "lbNota"
    Me.lbNota.NTSDbField = ""
    Me.lbNota.Size = New System.Drawing.Size(33, 16)
    Me.lbNota.TabIndex = 83
    Me.lbNota.Text = "nota"
    Me.lbNota.Tooltip = ""
    Me.lbNota.UseMnemonic = False
    '
    'lbTotivalabel
    '
    Me.lbTotivalabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbTotivalabel.AutoSize = True
    Me.lbTotivalabel.BackColor = System.Drawing.Color.Transparent
    Me.lbTotivalabel.Location = New System.Drawing.Point(647, 197)
    Me.lbTotivalabel.Name = "lbTotivalabel"
    Me.lbTotivalabel.NTSDbField = ""
    Me.lbTotivalabel.Size = New System.Drawing.Size(27, 13)
    Me.lbTotivalabel.TabIndex = 82
    Me.lbTotivalabel.Text = "Iva:"
    Me.lbTotivalabel.Tooltip = ""
    Me.lbTotivalabel.UseMnemonic = False
    '
    'lbTotImplabel
    '
    Me.lbTotImplabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbTotImplabel.AutoSize = True
    Me.lbTotImplabel.BackColor = System.Drawing.Color.Transparent
    Me.lbTotImplabel.Location = New System.Drawing.Point(647, 177)
    Me.lbTotImplabel.Name = "lbTotImplabel"
    Me.lbTotImplabel.NTSDbField = ""
    Me.lbTotImplabel.Size = New System.Drawing.Size(29, 13)
    Me.lbTotImplabel.TabIndex = 81
    Me.lbTotImplabel.Text = "Imp:"
    Me.lbTotImplabel.Tooltip = ""
    Me.lbTotImplabel.UseMnemonic = False
    '
    'lbCompiva
    '
    Me.lbCompiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbCompiva.AutoSize = True
    Me.lbCompiva.BackColor = System.Drawing.Color.Transparent
    Me.lbCompiva.Location = New System.Drawing.Point(647, 130)
    Me.lbCompiva.Name = "lbCompiva"
    Me.lbCompiva.NTSDbField = ""
    Me.lbCompiva.Size = New System.Drawing.Size(23, 13)
    Me.lbCompiva.TabIndex = 78
    Me.lbCompiva.Text = "Iva"
    Me.lbCompiva.Tooltip = ""
    Me.lbCompiva.UseMnemonic = False
    '
    'lbComplaf
    '
    Me.lbComplaf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbComplaf.AutoSize = True
    Me.lbComplaf.BackColor = System.Drawing.Color.Transparent
    Me.lbComplaf.Location = New System.Drawing.Point(647, 154)
    Me.lbComplaf.Name = "lbComplaf"
    Me.lbComplaf.NTSDbField = ""
    Me.lbComplaf.Size = New System.Drawing.Size(29, 13)
    Me.lbComplaf.TabIndex = 79
    Me.lbComplaf.Text = "Plaf."
    Me.lbComplaf.Tooltip = ""
    Me.lbComplaf.UseMnemonic = False
    '
    'edTotiva
    '
    Me.edTotiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edTotiva.Cursor = System.Windows.Forms.Cursors.Default
    Me.edTotiva.EditValue = "0"
    Me.edTotiva.Enabled = False
    Me.edTotiva.Location = New System.Drawing.Point(676, 196)
    Me.edTotiva.Name = "edTotiva"
    Me.edTotiva.NTSDbField = ""
    Me.edTotiva.NTSFormat = "0"
    Me.edTotiva.NTSForzaVisZoom = False
    Me.edTotiva.NTSOldValue = ""
    Me.edTotiva.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.edTotiva.Properties.Appearance.Options.UseBackColor = True
    Me.edTotiva.Properties.Appearance.Options.UseTextOptions = True
    Me.edTotiva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.edTotiva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.edTotiva.Properties.AppearanceDisabled.Options.UseForeColor = True
    Me.edTotiva.Properties.AutoHeight = False
    Me.edTotiva.Properties.MaxLength = 65536
    Me.edTotiva.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.edTotiva.Size = New System.Drawing.Size(93, 20)
    Me.edTotiva.TabIndex = 78
    Me.edTotiva.TabStop = False
    '
    'edTotimp
    '
    Me.edTotimp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edTotimp.Cursor = System.Windows.Forms.Cursors.Default
    Me.edTotimp.EditValue = "0"
    Me.edTotimp.Enabled = False
    Me.edTotimp.Location = New System.Drawing.Point(676, 176)
    Me.edTotimp.Name = "edTotimp"
    Me.edTotimp.NTSDbField = ""
    Me.edTotimp.NTSFormat = "0"
    Me.edTotimp.NTSForzaVisZoom = False
    Me.edTotimp.NTSOldValue = ""
    Me.edTotimp.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.edTotimp.Properties.Appearance.Options.UseBackColor = True
    Me.edTotimp.Properties.Appearance.Options.UseTextOptions = True
    Me.edTotimp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.edTotimp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.edTotimp.Properties.AppearanceDisabled.Options.UseForeColor = True
    Me.edTotimp.Properties.AutoHeight = False
    Me.edTotimp.Properties.MaxLength = 65536
    Me.edTotimp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.edTotimp.Size = New System.Drawing.Size(93, 20)
    Me.edTotimp.TabIndex = 77
    Me.edTotimp.TabStop = False
    '
    'NtsPanel1
    '
    Me.NtsPanel1.AllowDrop = True
    Me.NtsPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.NtsPanel1.Appearance.Options.UseBackColor = True
    Me.NtsPanel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
    Me.NtsPanel1.Controls.Add(Me.edCodCcos)
    Me.NtsPanel1.Controls.Add(Me.lbConto)
    Me.NtsPanel1.Controls.Add(Me.lbCondBanc)
    Me.NtsPanel1.Controls.Add(Me.lbCodbanc)
    Me.NtsPanel1.Controls.Add(Me.lbCodpaga)
    Me.NtsPanel1.Controls.Add(Me.edCodbanc)
    Me.NtsPanel1.Controls.Add(Me.edCodpaga)
    Me.NtsPanel1.Controls.Add(Me.lbCondPaga)
    Me.NtsPanel1.Controls.Add(Me.lbCodCcos)
    Me.NtsPanel1.Controls.Add(Me.lbDesatti)
    Me.NtsPanel1.Controls.Add(Me.edAnnpar)
    Me.NtsPanel1.Controls.Add(Me.edTotdocv)
    Me.NtsPanel1.Controls.Add(Me.edNumpar)
    Me.NtsPanel1.Controls.Add(Me.lbTotdoc)
    Me.NtsPanel1.Controls.Add(Me.edAlfpar)
    Me.NtsPanel1.Controls.Add(Me.lbRegiva1label)
    Me.NtsPanel1.Controls.Add(Me.edTotdoc)
    Me.NtsPanel1.Controls.Add(Me.edNumpro2)
    Me.NtsPanel1.Controls.Add(Me.lbProt2)
    Me.NtsPanel1.Controls.Add(Me.lbRegiva1)
    Me.NtsPanel1.Controls.Add(Me.lbRegiva2label)
    Me.NtsPanel1.Controls.Add(Me.edRegiva2)
    Me.NtsPanel1.Controls.Add(Me.edRegiva1)
    Me.NtsPanel1.Controls.Add(Me.lbRegiva2)
    Me.NtsPanel1.Controls.Add(Me.edConto)
    Me.NtsPanel1.Controls.Add(Me.edAlfpro2)
    Me.NtsPanel1.Controls.Add(Me.lbProt1)
    Me.NtsPanel1.Controls.Add(Me.lbClifornlabel)
    Me.NtsPanel1.Controls.Add(Me.edAlfpro1)
    Me.NtsPanel1.Controls.Add(Me.edNumpro1)
    Me.NtsPanel1.Controls.Add(Me.NtsLabel6)
    Me.NtsPanel1.Cursor = System.Windows.Forms.Cursors.Default
    Me.NtsPanel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.NtsPanel1.Location = New System.Drawing.Point(2, 20)
    Me.NtsPanel1.Name = "NtsPanel1"
    Me.NtsPanel1.NTSActiveTrasparency = True
    Me.NtsPanel1.Size = New System.Drawing.Size(768, 92)
    Me.NtsPanel1.TabIndex = 0
    Me.NtsPanel1.Text = "NtsPanel1"
    '
    'edCodCcos
    '
    Me.edCodCcos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edCodCcos.Cursor = System.Windows.Forms.Cursors.Default
    Me.edCodCcos.EditValue = "0"
    Me.edCodCcos.Location = New System.Drawing.Point(410, 69)
    Me.edCodCcos.Name = "edCodCcos"
    Me.edCodCcos.NTSDbField = ""
    Me.edCodCcos.NTSFormat = "0"
    Me.edCodCcos.NTSForzaVisZoom = False
    Me.edCodCcos.NTSOldValue = ""
    Me.edCodCcos.Properties.Appearance.BackColor = System.Drawing.Color.White
    Me.edCodCcos.Properties.Appearance.Options.UseBackColor = True
    Me.edCodCcos.Properties.Appearance.Options.UseTextOptions = True
    Me.edCodCcos.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.edCodCcos.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.edCodCcos.Properties.AppearanceDisabled.Options.UseForeColor = True
    Me.edCodCcos.Properties.AutoHeight = False
    Me.edCodCcos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.edCodCcos.Properties.MaxLength = 65536
    Me.edCodCcos.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.edCodCcos.Size = New System.Drawing.Size(52, 20)
    Me.edCodCcos.TabIndex = 87
    Me.edCodCcos.TabStop = False
    Me.edCodCcos.Visible = False
    '
    'lbConto
    '
    Me.lbConto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbConto.BackColor = System.Drawing.Color.Transparent
    Me.lbConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
  End Sub
#End Region

End Class
