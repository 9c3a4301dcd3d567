Imports System.ComponentModel
Imports SytaVan.CLN__STD
Imports SytaVan.CLDB__STD
Imports SytaVan.CLNS_STD
Imports SytaVan.CLVR__STD
Imports SytaVan.CLBS__STD

Partial Public Class FRMCGPRIN
    Inherits FRM__CHIL

    Private Sub InitializeComponentPart2()
        '
        'MI_CONTO
        '
        Me.MI_CONTO.FieldName = "MI_CONTO"
        Me.MI_CONTO.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_CONTO.Name = "MI_CONTO"
        Me.MI_CONTO.NTSRepositoryComboBox = Nothing
        Me.MI_CONTO.NTSRepositoryItemCheck = Nothing
        Me.MI_CONTO.NTSRepositoryItemMemo = Nothing
        Me.MI_CONTO.NTSRepositoryItemText = Nothing
        Me.MI_CONTO.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_CONTO.OptionsFilter.AllowFilter = False
        Me.MI_CONTO.Width = 70
        '
        'MI_DARAVE
        '
        Me.MI_DARAVE.AppearanceCell.Options.UseBackColor = True
        Me.MI_DARAVE.AppearanceCell.Options.UseTextOptions = True
        Me.MI_DARAVE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_DARAVE.Caption = "Dare/Avere"
        Me.MI_DARAVE.Enabled = True
        Me.MI_DARAVE.FieldName = "MI_DARAVE"
        Me.MI_DARAVE.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_DARAVE.Name = "MI_DARAVE"
        Me.MI_DARAVE.NTSRepositoryComboBox = Nothing
        Me.MI_DARAVE.NTSRepositoryItemCheck = Nothing
        Me.MI_DARAVE.NTSRepositoryItemMemo = Nothing
        Me.MI_DARAVE.NTSRepositoryItemText = Nothing
        Me.MI_DARAVE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_DARAVE.OptionsFilter.AllowFilter = False
        Me.MI_DARAVE.Width = 70
        '
        'MI_CODIVA
        '
        Me.MI_CODIVA.AppearanceCell.Options.UseBackColor = True
        Me.MI_CODIVA.AppearanceCell.Options.UseTextOptions = True
        Me.MI_CODIVA.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_CODIVA.Caption = "Cod. IVA"
        Me.MI_CODIVA.Enabled = True
        Me.MI_CODIVA.FieldName = "MI_CODIVA"
        Me.MI_CODIVA.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_CODIVA.Name = "MI_CODIVA"
        Me.MI_CODIVA.NTSRepositoryComboBox = Nothing
        Me.MI_CODIVA.NTSRepositoryItemCheck = Nothing
        Me.MI_CODIVA.NTSRepositoryItemMemo = Nothing
        Me.MI_CODIVA.NTSRepositoryItemText = Nothing
        Me.MI_CODIVA.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_CODIVA.OptionsFilter.AllowFilter = False
        Me.MI_CODIVA.Visible = True
        Me.MI_CODIVA.VisibleIndex = 0
        Me.MI_CODIVA.Width = 70
        '
        'xx_desciva
        '
        Me.xx_desciva.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.xx_desciva.AppearanceCell.Options.UseBackColor = True
        Me.xx_desciva.AppearanceCell.Options.UseTextOptions = True
        Me.xx_desciva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_desciva.Caption = "Descr. IVA"
        Me.xx_desciva.Enabled = False
        Me.xx_desciva.FieldName = "xx_desciva"
        Me.xx_desciva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_desciva.Name = "xx_desciva"
        Me.xx_desciva.NTSRepositoryComboBox = Nothing
        Me.xx_desciva.NTSRepositoryItemCheck = Nothing
        Me.xx_desciva.NTSRepositoryItemMemo = Nothing
        Me.xx_desciva.NTSRepositoryItemText = Nothing
        Me.xx_desciva.OptionsColumn.AllowEdit = False
        Me.xx_desciva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_desciva.OptionsColumn.ReadOnly = True
        Me.xx_desciva.OptionsFilter.AllowFilter = False
        Me.xx_desciva.Visible = True
        Me.xx_desciva.VisibleIndex = 1
        Me.xx_desciva.Width = 70
        '
        'MI_ALIQIVA
        '
        Me.MI_ALIQIVA.AppearanceCell.Options.UseBackColor = True
        Me.MI_ALIQIVA.AppearanceCell.Options.UseTextOptions = True
        Me.MI_ALIQIVA.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_ALIQIVA.Caption = "Aliq."
        Me.MI_ALIQIVA.Enabled = False
        Me.MI_ALIQIVA.FieldName = "MI_ALIQIVA"
        Me.MI_ALIQIVA.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_ALIQIVA.Name = "MI_ALIQIVA"
        Me.MI_ALIQIVA.NTSRepositoryComboBox = Nothing
        Me.MI_ALIQIVA.NTSRepositoryItemCheck = Nothing
        Me.MI_ALIQIVA.NTSRepositoryItemMemo = Nothing
        Me.MI_ALIQIVA.NTSRepositoryItemText = Nothing
        Me.MI_ALIQIVA.OptionsColumn.AllowEdit = False
        Me.MI_ALIQIVA.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_ALIQIVA.OptionsColumn.ReadOnly = True
        Me.MI_ALIQIVA.OptionsFilter.AllowFilter = False
        Me.MI_ALIQIVA.Width = 70
        '
        'MI_IMPONIBVAL
        '
        Me.MI_IMPONIBVAL.AppearanceCell.Options.UseBackColor = True
        Me.MI_IMPONIBVAL.AppearanceCell.Options.UseTextOptions = True
        Me.MI_IMPONIBVAL.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_IMPONIBVAL.Caption = "Imponibile Val."
        Me.MI_IMPONIBVAL.Enabled = True
        Me.MI_IMPONIBVAL.FieldName = "MI_IMPONIBVAL"
        Me.MI_IMPONIBVAL.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_IMPONIBVAL.Name = "MI_IMPONIBVAL"
        Me.MI_IMPONIBVAL.NTSRepositoryComboBox = Nothing
        Me.MI_IMPONIBVAL.NTSRepositoryItemCheck = Nothing
        Me.MI_IMPONIBVAL.NTSRepositoryItemMemo = Nothing
        Me.MI_IMPONIBVAL.NTSRepositoryItemText = Nothing
        Me.MI_IMPONIBVAL.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_IMPONIBVAL.OptionsFilter.AllowFilter = False
        Me.MI_IMPONIBVAL.Visible = True
        Me.MI_IMPONIBVAL.VisibleIndex = 2
        Me.MI_IMPONIBVAL.Width = 86
        '
        'MI_IMPONIB
        '
        Me.MI_IMPONIB.AppearanceCell.Options.UseBackColor = True
        Me.MI_IMPONIB.AppearanceCell.Options.UseTextOptions = True
        Me.MI_IMPONIB.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_IMPONIB.Caption = "Imponibile"
        Me.MI_IMPONIB.Enabled = True
        Me.MI_IMPONIB.FieldName = "MI_IMPONIB"
        Me.MI_IMPONIB.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_IMPONIB.Name = "MI_IMPONIB"
        Me.MI_IMPONIB.NTSRepositoryComboBox = Nothing
        Me.MI_IMPONIB.NTSRepositoryItemCheck = Nothing
        Me.MI_IMPONIB.NTSRepositoryItemMemo = Nothing
        Me.MI_IMPONIB.NTSRepositoryItemText = Nothing
        Me.MI_IMPONIB.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_IMPONIB.OptionsFilter.AllowFilter = False
        Me.MI_IMPONIB.Visible = True
        Me.MI_IMPONIB.VisibleIndex = 3
        Me.MI_IMPONIB.Width = 70
        '
        'MI_IMPVAL
        '
        Me.MI_IMPVAL.AppearanceCell.Options.UseBackColor = True
        Me.MI_IMPVAL.AppearanceCell.Options.UseTextOptions = True
        Me.MI_IMPVAL.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_IMPVAL.Caption = "Iva Val."
        Me.MI_IMPVAL.Enabled = True
        Me.MI_IMPVAL.FieldName = "MI_IMPVAL"
        Me.MI_IMPVAL.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_IMPVAL.Name = "MI_IMPVAL"
        Me.MI_IMPVAL.NTSRepositoryComboBox = Nothing
        Me.MI_IMPVAL.NTSRepositoryItemCheck = Nothing
        Me.MI_IMPVAL.NTSRepositoryItemMemo = Nothing
        Me.MI_IMPVAL.NTSRepositoryItemText = Nothing
        Me.MI_IMPVAL.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_IMPVAL.OptionsFilter.AllowFilter = False
        Me.MI_IMPVAL.Visible = True
        Me.MI_IMPVAL.VisibleIndex = 4
        Me.MI_IMPVAL.Width = 70
        '
        'MI_IMPORTO
        '
        Me.MI_IMPORTO.AppearanceCell.Options.UseBackColor = True
        Me.MI_IMPORTO.AppearanceCell.Options.UseTextOptions = True
        Me.MI_IMPORTO.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_IMPORTO.Caption = "Iva"
        Me.MI_IMPORTO.Enabled = True
        Me.MI_IMPORTO.FieldName = "MI_IMPORTO"
        Me.MI_IMPORTO.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_IMPORTO.Name = "MI_IMPORTO"
        Me.MI_IMPORTO.NTSRepositoryComboBox = Nothing
        Me.MI_IMPORTO.NTSRepositoryItemCheck = Nothing
        Me.MI_IMPORTO.NTSRepositoryItemMemo = Nothing
        Me.MI_IMPORTO.NTSRepositoryItemText = Nothing
        Me.MI_IMPORTO.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_IMPORTO.OptionsFilter.AllowFilter = False
        Me.MI_IMPORTO.Visible = True
        Me.MI_IMPORTO.VisibleIndex = 5
        Me.MI_IMPORTO.Width = 70
        '
        'MI_TIPACQ
        '
        Me.MI_TIPACQ.AppearanceCell.Options.UseBackColor = True
        Me.MI_TIPACQ.AppearanceCell.Options.UseTextOptions = True
        Me.MI_TIPACQ.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_TIPACQ.Caption = "Tipo Acq."
        Me.MI_TIPACQ.Enabled = True
        Me.MI_TIPACQ.FieldName = "MI_TIPACQ"
        Me.MI_TIPACQ.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_TIPACQ.Name = "MI_TIPACQ"
        Me.MI_TIPACQ.NTSRepositoryComboBox = Nothing
        Me.MI_TIPACQ.NTSRepositoryItemCheck = Nothing
        Me.MI_TIPACQ.NTSRepositoryItemMemo = Nothing
        Me.MI_TIPACQ.NTSRepositoryItemText = Nothing
        Me.MI_TIPACQ.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_TIPACQ.OptionsFilter.AllowFilter = False
        Me.MI_TIPACQ.Visible = True
        Me.MI_TIPACQ.VisibleIndex = 6
        Me.MI_TIPACQ.Width = 70
        '
        'MI_INDETR
        '
        Me.MI_INDETR.AppearanceCell.Options.UseBackColor = True
        Me.MI_INDETR.AppearanceCell.Options.UseTextOptions = True
        Me.MI_INDETR.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.MI_INDETR.Caption = "Indetr."
        Me.MI_INDETR.Enabled = False
        Me.MI_INDETR.FieldName = "MI_INDETR"
        Me.MI_INDETR.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.MI_INDETR.Name = "MI_INDETR"
        Me.MI_INDETR.NTSRepositoryComboBox = Nothing
        Me.MI_INDETR.NTSRepositoryItemCheck = Nothing
        Me.MI_INDETR.NTSRepositoryItemMemo = Nothing
        Me.MI_INDETR.NTSRepositoryItemText = Nothing
        Me.MI_INDETR.OptionsColumn.AllowEdit = False
        Me.MI_INDETR.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.MI_INDETR.OptionsColumn.ReadOnly = True
        Me.MI_INDETR.OptionsFilter.AllowFilter = False
        Me.MI_INDETR.Width = 70
        '
        'xx_descr1
        '
        Me.xx_descr1.AppearanceCell.Options.UseBackColor = True
        Me.xx_descr1.AppearanceCell.Options.UseTextOptions = True
        Me.xx_descr1.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_descr1.Caption = "Descr. sottoc. IVA"
        Me.xx_descr1.Enabled = False
        Me.xx_descr1.FieldName = "xx_descr1"
        Me.xx_descr1.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_descr1.Name = "xx_descr1"
        Me.xx_descr1.NTSRepositoryComboBox = Nothing
        Me.xx_descr1.NTSRepositoryItemCheck = Nothing
        Me.xx_descr1.NTSRepositoryItemMemo = Nothing
        Me.xx_descr1.NTSRepositoryItemText = Nothing
        Me.xx_descr1.OptionsColumn.AllowEdit = False
        Me.xx_descr1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_descr1.OptionsColumn.ReadOnly = True
        Me.xx_descr1.OptionsFilter.AllowFilter = False
        Me.xx_descr1.Width = 70
        '
        'mi_codagr
        '
        Me.mi_codagr.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.mi_codagr.AppearanceCell.Options.UseBackColor = True
        Me.mi_codagr.AppearanceCell.Options.UseTextOptions = True
        Me.mi_codagr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_codagr.Caption = "Cod. IVA agricola"
        Me.mi_codagr.Enabled = False
        Me.mi_codagr.FieldName = "mi_codagr"
        Me.mi_codagr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_codagr.Name = "mi_codagr"
        Me.mi_codagr.NTSRepositoryComboBox = Nothing
        Me.mi_codagr.NTSRepositoryItemCheck = Nothing
        Me.mi_codagr.NTSRepositoryItemMemo = Nothing
        Me.mi_codagr.NTSRepositoryItemText = Nothing
        Me.mi_codagr.OptionsColumn.AllowEdit = False
        Me.mi_codagr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_codagr.OptionsColumn.ReadOnly = True
        Me.mi_codagr.OptionsFilter.AllowFilter = False
        Me.mi_codagr.Width = 101
        '
        'mi_flcee
        '
        Me.mi_flcee.AppearanceCell.Options.UseBackColor = True
        Me.mi_flcee.AppearanceCell.Options.UseTextOptions = True
        Me.mi_flcee.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_flcee.Caption = "Natura operaz."
        Me.mi_flcee.Enabled = True
        Me.mi_flcee.FieldName = "mi_flcee"
        Me.mi_flcee.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_flcee.Name = "mi_flcee"
        Me.mi_flcee.NTSRepositoryComboBox = Nothing
        Me.mi_flcee.NTSRepositoryItemCheck = Nothing
        Me.mi_flcee.NTSRepositoryItemMemo = Nothing
        Me.mi_flcee.NTSRepositoryItemText = Nothing
        Me.mi_flcee.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_flcee.OptionsFilter.AllowFilter = False
        Me.mi_flcee.Visible = True
        Me.mi_flcee.VisibleIndex = 7
        Me.mi_flcee.Width = 70
        '
        'mi_flrsm1
        '
        Me.mi_flrsm1.AppearanceCell.Options.UseBackColor = True
        Me.mi_flrsm1.AppearanceCell.Options.UseTextOptions = True
        Me.mi_flrsm1.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_flrsm1.Caption = "RSM Cessioni"
        Me.mi_flrsm1.Enabled = True
        Me.mi_flrsm1.FieldName = "mi_flrsm1"
        Me.mi_flrsm1.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_flrsm1.Name = "mi_flrsm1"
        Me.mi_flrsm1.NTSRepositoryComboBox = Nothing
        Me.mi_flrsm1.NTSRepositoryItemCheck = Nothing
        Me.mi_flrsm1.NTSRepositoryItemMemo = Nothing
        Me.mi_flrsm1.NTSRepositoryItemText = Nothing
        Me.mi_flrsm1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_flrsm1.OptionsFilter.AllowFilter = False
        Me.mi_flrsm1.Visible = True
        Me.mi_flrsm1.VisibleIndex = 8
        Me.mi_flrsm1.Width = 70
        '
        'mi_flrsm2
        '
        Me.mi_flrsm2.AppearanceCell.Options.UseBackColor = True
        Me.mi_flrsm2.AppearanceCell.Options.UseTextOptions = True
        Me.mi_flrsm2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_flrsm2.Caption = "RSM Acquisti"
        Me.mi_flrsm2.Enabled = True
        Me.mi_flrsm2.FieldName = "mi_flrsm2"
        Me.mi_flrsm2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_flrsm2.Name = "mi_flrsm2"
        Me.mi_flrsm2.NTSRepositoryComboBox = Nothing
        Me.mi_flrsm2.NTSRepositoryItemCheck = Nothing
        Me.mi_flrsm2.NTSRepositoryItemMemo = Nothing
        Me.mi_flrsm2.NTSRepositoryItemText = Nothing
        Me.mi_flrsm2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_flrsm2.OptionsFilter.AllowFilter = False
        Me.mi_flrsm2.Visible = True
        Me.mi_flrsm2.VisibleIndex = 9
        Me.mi_flrsm2.Width = 70
        '
        'mi_mista
        '
        Me.mi_mista.AppearanceCell.Options.UseBackColor = True
        Me.mi_mista.AppearanceCell.Options.UseTextOptions = True
        Me.mi_mista.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_mista.Caption = "Attività mista"
        Me.mi_mista.Enabled = True
        Me.mi_mista.FieldName = "mi_mista"
        Me.mi_mista.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_mista.Name = "mi_mista"
        Me.mi_mista.NTSRepositoryComboBox = Nothing
        Me.mi_mista.NTSRepositoryItemCheck = Nothing
        Me.mi_mista.NTSRepositoryItemMemo = Nothing
        Me.mi_mista.NTSRepositoryItemText = Nothing
        Me.mi_mista.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_mista.OptionsFilter.AllowFilter = False
        Me.mi_mista.Width = 70
        '
        'mi_codforf
        '
        Me.mi_codforf.AppearanceCell.Options.UseBackColor = True
        Me.mi_codforf.AppearanceCell.Options.UseTextOptions = True
        Me.mi_codforf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_codforf.Caption = "Cod % forfait iva"
        Me.mi_codforf.Enabled = True
        Me.mi_codforf.FieldName = "mi_codforf"
        Me.mi_codforf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_codforf.Name = "mi_codforf"
        Me.mi_codforf.NTSRepositoryComboBox = Nothing
        Me.mi_codforf.NTSRepositoryItemCheck = Nothing
        Me.mi_codforf.NTSRepositoryItemMemo = Nothing
        Me.mi_codforf.NTSRepositoryItemText = Nothing
        Me.mi_codforf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_codforf.OptionsFilter.AllowFilter = False
        Me.mi_codforf.Width = 70
        '
        'mi_topagr
        '
        Me.mi_topagr.AppearanceCell.Options.UseBackColor = True
        Me.mi_topagr.AppearanceCell.Options.UseTextOptions = True
        Me.mi_topagr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_topagr.Caption = "Tipo operaz. agricola"
        Me.mi_topagr.Enabled = True
        Me.mi_topagr.FieldName = "mi_topagr"
        Me.mi_topagr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_topagr.Name = "mi_topagr"
        Me.mi_topagr.NTSRepositoryComboBox = Nothing
        Me.mi_topagr.NTSRepositoryItemCheck = Nothing
        Me.mi_topagr.NTSRepositoryItemMemo = Nothing
        Me.mi_topagr.NTSRepositoryItemText = Nothing
        Me.mi_topagr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_topagr.OptionsFilter.AllowFilter = False
        Me.mi_topagr.Width = 70
        '
        'xx_revcharge
        '
        Me.xx_revcharge.AppearanceCell.Options.UseBackColor = True
        Me.xx_revcharge.AppearanceCell.Options.UseTextOptions = True
        Me.xx_revcharge.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_revcharge.Caption = "Rev. charge acq."
        Me.xx_revcharge.Enabled = False
        Me.xx_revcharge.FieldName = "xx_revcharge"
        Me.xx_revcharge.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_revcharge.Name = "xx_revcharge"
        Me.xx_revcharge.NTSRepositoryComboBox = Nothing
        Me.xx_revcharge.NTSRepositoryItemCheck = Nothing
        Me.xx_revcharge.NTSRepositoryItemMemo = Nothing
        Me.xx_revcharge.NTSRepositoryItemText = Nothing
        Me.xx_revcharge.OptionsColumn.AllowEdit = False
        Me.xx_revcharge.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_revcharge.OptionsColumn.ReadOnly = True
        Me.xx_revcharge.OptionsFilter.AllowFilter = False
        Me.xx_revcharge.Visible = True
        Me.xx_revcharge.VisibleIndex = 10
        '
        'mi_dtcomiva
        '
        Me.mi_dtcomiva.AppearanceCell.Options.UseBackColor = True
        Me.mi_dtcomiva.AppearanceCell.Options.UseTextOptions = True
        Me.mi_dtcomiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_dtcomiva.Caption = "Dt. comp. Iva"
        Me.mi_dtcomiva.Enabled = True
        Me.mi_dtcomiva.FieldName = "mi_dtcomiva"
        Me.mi_dtcomiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_dtcomiva.Name = "mi_dtcomiva"
        Me.mi_dtcomiva.NTSRepositoryComboBox = Nothing
        Me.mi_dtcomiva.NTSRepositoryItemCheck = Nothing
        Me.mi_dtcomiva.NTSRepositoryItemMemo = Nothing
        Me.mi_dtcomiva.NTSRepositoryItemText = Nothing
        Me.mi_dtcomiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_dtcomiva.OptionsFilter.AllowFilter = False
        '
        'mi_dtcomplaf
        '
        Me.mi_dtcomplaf.AppearanceCell.Options.UseBackColor = True
        Me.mi_dtcomplaf.AppearanceCell.Options.UseTextOptions = True
        Me.mi_dtcomplaf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_dtcomplaf.Caption = "Dt. comp. Plafond"
        Me.mi_dtcomplaf.Enabled = True
        Me.mi_dtcomplaf.FieldName = "mi_dtcomplaf"
        Me.mi_dtcomplaf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_dtcomplaf.Name = "mi_dtcomplaf"
        Me.mi_dtcomplaf.NTSRepositoryComboBox = Nothing
        Me.mi_dtcomplaf.NTSRepositoryItemCheck = Nothing
        Me.mi_dtcomplaf.NTSRepositoryItemMemo = Nothing
        Me.mi_dtcomplaf.NTSRepositoryItemText = Nothing
        Me.mi_dtcomplaf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_dtcomplaf.OptionsFilter.AllowFilter = False
        '
        'xx_rsmvidim
        '
        Me.xx_rsmvidim.AppearanceCell.Options.UseBackColor = True
        Me.xx_rsmvidim.AppearanceCell.Options.UseTextOptions = True
        Me.xx_rsmvidim.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_rsmvidim.Caption = "RSM vidimaz."
        Me.xx_rsmvidim.Enabled = True
        Me.xx_rsmvidim.FieldName = "xx_rsmvidim"
        Me.xx_rsmvidim.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_rsmvidim.Name = "xx_rsmvidim"
        Me.xx_rsmvidim.NTSRepositoryComboBox = Nothing
        Me.xx_rsmvidim.NTSRepositoryItemCheck = Nothing
        Me.xx_rsmvidim.NTSRepositoryItemMemo = Nothing
        Me.xx_rsmvidim.NTSRepositoryItemText = Nothing
        Me.xx_rsmvidim.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_rsmvidim.OptionsFilter.AllowFilter = False
        Me.xx_rsmvidim.Visible = True
        Me.xx_rsmvidim.VisibleIndex = 11
        '
        'xx_rsmdtvidim
        '
        Me.xx_rsmdtvidim.AppearanceCell.Options.UseBackColor = True
        Me.xx_rsmdtvidim.AppearanceCell.Options.UseTextOptions = True
        Me.xx_rsmdtvidim.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_rsmdtvidim.Caption = "RSM data vidim."
        Me.xx_rsmdtvidim.Enabled = True
        Me.xx_rsmdtvidim.FieldName = "xx_rsmdtvidim"
        Me.xx_rsmdtvidim.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_rsmdtvidim.Name = "xx_rsmdtvidim"
        Me.xx_rsmdtvidim.NTSRepositoryComboBox = Nothing
        Me.xx_rsmdtvidim.NTSRepositoryItemCheck = Nothing
        Me.xx_rsmdtvidim.NTSRepositoryItemMemo = Nothing
        Me.xx_rsmdtvidim.NTSRepositoryItemText = Nothing
        Me.xx_rsmdtvidim.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_rsmdtvidim.OptionsFilter.AllowFilter = False
        Me.xx_rsmdtvidim.Visible = True
        Me.xx_rsmdtvidim.VisibleIndex = 12
        '
        'mi_nospes
        '
        Me.mi_nospes.AppearanceCell.Options.UseBackColor = True
        Me.mi_nospes.AppearanceCell.Options.UseTextOptions = True
        Me.mi_nospes.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.mi_nospes.Caption = "No spesometro"
        Me.mi_nospes.Enabled = True
        Me.mi_nospes.FieldName = "mi_nospes"
        Me.mi_nospes.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_nospes.Name = "mi_nospes"
        Me.mi_nospes.NTSRepositoryComboBox = Nothing
        Me.mi_nospes.NTSRepositoryItemCheck = Nothing
        Me.mi_nospes.NTSRepositoryItemMemo = Nothing
        Me.mi_nospes.NTSRepositoryItemText = Nothing
        Me.mi_nospes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.mi_nospes.OptionsFilter.AllowFilter = False
        Me.mi_nospes.Visible = True
        Me.mi_nospes.VisibleIndex = 13
        '
        'pnCorpo
        '
        Me.pnCorpo.AllowDrop = True
        Me.pnCorpo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCorpo.Appearance.Options.UseBackColor = True
        Me.pnCorpo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.pnCorpo.Controls.Add(Me.grContr)
        Me.pnCorpo.Controls.Add(Me.pnIVA)
        Me.pnCorpo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCorpo.Location = New System.Drawing.Point(0, 111)
        Me.pnCorpo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnCorpo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnCorpo.Name = "pnCorpo"
        Me.pnCorpo.NTSActiveTrasparency = True
        Me.pnCorpo.Size = New System.Drawing.Size(772, 345)
        Me.pnCorpo.TabIndex = 7
        Me.pnCorpo.Text = "NtsPanel1"
        '
        'grContr
        '
        Me.grContr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grContr.EmbeddedNavigator.Name = ""
        Me.grContr.Location = New System.Drawing.Point(0, 219)
        Me.grContr.MainView = Me.grvContr
        Me.grContr.Name = "grContr"
        Me.grContr.Size = New System.Drawing.Size(772, 126)
        Me.grContr.TabIndex = 0
        Me.grContr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvContr})
        '
        'grvContr
        '
        Me.grvContr.ActiveFilterEnabled = False
        Me.grvContr.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.pn_conto, Me.xx_conto, Me.pn_dareval, Me.pn_dare, Me.pn_avereval, Me.pn_avere, Me.pn_datini, Me.pn_datfin, Me.pn_dtvaluta, Me.pn_descr, Me.pn_numpar, Me.pn_controp, Me.xx_descontrop, Me.pn_alfpar, Me.pn_annpar, Me.xx_desriga, Me.pn_descauc, Me.pn_codvalu, Me.xx_desvalu, Me.pn_cambio, Me.pn_darave, Me.xx_impvalda, Me.xx_importoda, Me.pn_csriga, Me.pn_movincp, Me.pn_movcron, Me.pn_codstsa, Me.xx_descss, Me.xx_tipoop})
        Me.grvContr.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvContr.Enabled = True
        Me.grvContr.GridControl = Me.grContr
        Me.grvContr.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvContr.MinRowHeight = 14
        Me.grvContr.Name = "grvContr"
        Me.grvContr.NTSAllowDelete = True
        Me.grvContr.NTSAllowInsert = True
        Me.grvContr.NTSAllowUpdate = True
        Me.grvContr.NTSMenuContext = Nothing
        Me.grvContr.OptionsCustomization.AllowRowSizing = True
        Me.grvContr.OptionsFilter.AllowFilterEditor = False
        Me.grvContr.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvContr.OptionsNavigation.UseTabKey = False
        Me.grvContr.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvContr.OptionsView.ColumnAutoWidth = False
        Me.grvContr.OptionsView.EnableAppearanceEvenRow = True
        Me.grvContr.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvContr.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvContr.OptionsView.ShowGroupPanel = False
        Me.grvContr.RowHeight = 16
        '
        'pn_conto
        '
        Me.pn_conto.AppearanceCell.Options.UseBackColor = True
        Me.pn_conto.AppearanceCell.Options.UseTextOptions = True
        Me.pn_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_conto.Caption = "Conto"
        Me.pn_conto.Enabled = True
        Me.pn_conto.FieldName = "pn_conto"
        Me.pn_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_conto.Name = "pn_conto"
        Me.pn_conto.NTSRepositoryComboBox = Nothing
        Me.pn_conto.NTSRepositoryItemCheck = Nothing
        Me.pn_conto.NTSRepositoryItemMemo = Nothing
        Me.pn_conto.NTSRepositoryItemText = Nothing
        Me.pn_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_conto.OptionsFilter.AllowFilter = False
        Me.pn_conto.Visible = True
        Me.pn_conto.VisibleIndex = 0
        '
        'xx_conto
        '
        Me.xx_conto.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.xx_conto.AppearanceCell.Options.UseBackColor = True
        Me.xx_conto.AppearanceCell.Options.UseTextOptions = True
        Me.xx_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_conto.Caption = "Descrizione conto"
        Me.xx_conto.Enabled = False
        Me.xx_conto.FieldName = "xx_conto"
        Me.xx_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_conto.Name = "xx_conto"
        Me.xx_conto.NTSRepositoryComboBox = Nothing
        Me.xx_conto.NTSRepositoryItemCheck = Nothing
        Me.xx_conto.NTSRepositoryItemMemo = Nothing
        Me.xx_conto.NTSRepositoryItemText = Nothing
        Me.xx_conto.OptionsColumn.AllowEdit = False
        Me.xx_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_conto.OptionsColumn.ReadOnly = True
        Me.xx_conto.OptionsFilter.AllowFilter = False
        Me.xx_conto.Visible = True
        Me.xx_conto.VisibleIndex = 1
        '
        'pn_dareval
        '
        Me.pn_dareval.AppearanceCell.Options.UseBackColor = True
        Me.pn_dareval.AppearanceCell.Options.UseTextOptions = True
        Me.pn_dareval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_dareval.Caption = "Dare valuta"
        Me.pn_dareval.Enabled = True
        Me.pn_dareval.FieldName = "pn_dareval"
        Me.pn_dareval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_dareval.Name = "pn_dareval"
        Me.pn_dareval.NTSRepositoryComboBox = Nothing
        Me.pn_dareval.NTSRepositoryItemCheck = Nothing
        Me.pn_dareval.NTSRepositoryItemMemo = Nothing
        Me.pn_dareval.NTSRepositoryItemText = Nothing
        Me.pn_dareval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_dareval.OptionsFilter.AllowFilter = False
        Me.pn_dareval.Visible = True
        Me.pn_dareval.VisibleIndex = 2
        '
        'pn_dare
        '
        Me.pn_dare.AppearanceCell.Options.UseBackColor = True
        Me.pn_dare.AppearanceCell.Options.UseTextOptions = True
        Me.pn_dare.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_dare.Caption = "Dare"
        Me.pn_dare.Enabled = True
        Me.pn_dare.FieldName = "pn_dare"
        Me.pn_dare.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_dare.Name = "pn_dare"
        Me.pn_dare.NTSRepositoryComboBox = Nothing
        Me.pn_dare.NTSRepositoryItemCheck = Nothing
        Me.pn_dare.NTSRepositoryItemMemo = Nothing
        Me.pn_dare.NTSRepositoryItemText = Nothing
        Me.pn_dare.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_dare.OptionsFilter.AllowFilter = False
        Me.pn_dare.Visible = True
        Me.pn_dare.VisibleIndex = 3
        '
        'pn_avereval
        '
        Me.pn_avereval.AppearanceCell.Options.UseBackColor = True
        Me.pn_avereval.AppearanceCell.Options.UseTextOptions = True
        Me.pn_avereval.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_avereval.Caption = "Avere valuta"
        Me.pn_avereval.Enabled = True
        Me.pn_avereval.FieldName = "pn_avereval"
        Me.pn_avereval.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_avereval.Name = "pn_avereval"
        Me.pn_avereval.NTSRepositoryComboBox = Nothing
        Me.pn_avereval.NTSRepositoryItemCheck = Nothing
        Me.pn_avereval.NTSRepositoryItemMemo = Nothing
        Me.pn_avereval.NTSRepositoryItemText = Nothing
        Me.pn_avereval.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_avereval.OptionsFilter.AllowFilter = False
        Me.pn_avereval.Visible = True
        Me.pn_avereval.VisibleIndex = 4
        '
        'pn_avere
        '
        Me.pn_avere.AppearanceCell.Options.UseBackColor = True
        Me.pn_avere.AppearanceCell.Options.UseTextOptions = True
        Me.pn_avere.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_avere.Caption = "Avere"
        Me.pn_avere.Enabled = True
        Me.pn_avere.FieldName = "pn_avere"
        Me.pn_avere.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_avere.Name = "pn_avere"
        Me.pn_avere.NTSRepositoryComboBox = Nothing
        Me.pn_avere.NTSRepositoryItemCheck = Nothing
        Me.pn_avere.NTSRepositoryItemMemo = Nothing
        Me.pn_avere.NTSRepositoryItemText = Nothing
        Me.pn_avere.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_avere.OptionsFilter.AllowFilter = False
        Me.pn_avere.Visible = True
        Me.pn_avere.VisibleIndex = 5
        '
        'pn_datini
        '
        Me.pn_datini.AppearanceCell.Options.UseBackColor = True
        Me.pn_datini.AppearanceCell.Options.UseTextOptions = True
        Me.pn_datini.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.pn_datini.Caption = "Da data comp."
        Me.pn_datini.Enabled = True
        Me.pn_datini.FieldName = "pn_datini"
        Me.pn_datini.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.pn_datini.Name = "pn_datini"
        Me.pn_datini.NTSRepositoryComboBox = Nothing
        Me.pn_datini.NTSRepositoryItemCheck = Nothing
        Me.pn_datini.NTSRepositoryItemMemo = Nothing
        Me.pn_datini.NTSRepositoryItemText = Nothing
        Me.pn_datini.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.pn_datini.OptionsFilter.AllowFilter = False
    End Sub

End Class
