Imports BE__BASN
Imports BN__CHIL
Imports DevExpress.XtraBars
Imports BN__STD

Partial Class FRMCGUSAT
    Public WithEvents pnTop As NTSPanel
    Public WithEvents lbIva As NTSLabel
    Public WithEvents lbDesciva As NTSLabel
    Public WithEvents lbTitoloIva As NTSLabel
    Public WithEvents cmdOk As NTSButton
    Public WithEvents cmdCancella As NTSButton
    Public WithEvents grUsat As NTSGrid
    Public WithEvents grvUsat As NTSGridView
    Public WithEvents mu_codusat As NTSGridColumn
    Public WithEvents xx_codusat As NTSGridColumn
    Public WithEvents mu_descr As NTSGridColumn
    Public WithEvents mu_tipmov As NTSGridColumn
    Public WithEvents mu_quant As NTSGridColumn
    Public WithEvents mu_importo As NTSGridColumn
    Public WithEvents xx_ceduto As NTSGridColumn
    Public WithEvents mu_segno As NTSGridColumn
    Public WithEvents pnGrid As NTSPanel
    Public WithEvents lbImporto As NTSLabel
    Public WithEvents lbTitoloImporto As NTSLabel

    Private Shared __ENCList As New Collections.ArrayList


    Public Overridable Sub InitializeComponent()
        Me.pnTop = New SytaVan.NTSPanel
        Me.lbImporto = New SytaVan.NTSLabel
        Me.lbTitoloImporto = New SytaVan.NTSLabel
        Me.lbIva = New SytaVan.NTSLabel
        Me.lbDesciva = New SytaVan.NTSLabel
        Me.lbTitoloIva = New SytaVan.NTSLabel
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdCancella = New SytaVan.NTSButton
        Me.grUsat = New SytaVan.NTSGrid
        Me.grvUsat = New SytaVan.NTSGridView
        Me.mu_codusat = New SytaVan.NTSGridColumn
        Me.xx_codusat = New SytaVan.NTSGridColumn
        Me.mu_descr = New SytaVan.NTSGridColumn
        Me.mu_tipmov = New SytaVan.NTSGridColumn
        Me.mu_quant = New SytaVan.NTSGridColumn
        Me.mu_importo = New SytaVan.NTSGridColumn
        Me.xx_ceduto = New SytaVan.NTSGridColumn
        Me.mu_segno = New SytaVan.NTSGridColumn
        Me.pnGrid = New SytaVan.NTSPanel
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.grUsat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvUsat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbImporto)
        Me.pnTop.Controls.Add(Me.lbTitoloImporto)
        Me.pnTop.Controls.Add(Me.lbIva)
        Me.pnTop.Controls.Add(Me.lbDesciva)
        Me.pnTop.Controls.Add(Me.lbTitoloIva)
        Me.pnTop.Controls.Add(Me.cmdOk)
        Me.pnTop.Controls.Add(Me.cmdCancella)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(609, 71)
        Me.pnTop.TabIndex = 5
        Me.pnTop.Text = "NtsPanel1"
        '
        'lbImporto
        '
        Me.lbImporto.BackColor = System.Drawing.Color.Transparent
        Me.lbImporto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbImporto.Location = New System.Drawing.Point(194, 40)
        Me.lbImporto.Name = "lbImporto"
        Me.lbImporto.NTSDbField = ""
        Me.lbImporto.Size = New System.Drawing.Size(106, 20)
        Me.lbImporto.TabIndex = 83
        Me.lbImporto.Text = "0"
        Me.lbImporto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbTitoloImporto
        '
        Me.lbTitoloImporto.AutoSize = True
        Me.lbTitoloImporto.BackColor = System.Drawing.Color.Transparent
        Me.lbTitoloImporto.Location = New System.Drawing.Point(12, 41)
        Me.lbTitoloImporto.Name = "lbTitoloImporto"
        Me.lbTitoloImporto.NTSDbField = ""
        Me.lbTitoloImporto.Size = New System.Drawing.Size(156, 13)
        Me.lbTitoloImporto.TabIndex = 82
        Me.lbTitoloImporto.Text = "Importo totale da movimentare"
        '
        'lbIva
        '
        Me.lbIva.BackColor = System.Drawing.Color.Transparent
        Me.lbIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbIva.Location = New System.Drawing.Point(194, 16)
        Me.lbIva.Name = "lbIva"
        Me.lbIva.NTSDbField = ""
        Me.lbIva.Size = New System.Drawing.Size(49, 20)
        Me.lbIva.TabIndex = 81
        Me.lbIva.Text = "0"
        Me.lbIva.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbDesciva
        '
        Me.lbDesciva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDesciva.BackColor = System.Drawing.Color.Transparent
        Me.lbDesciva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesciva.Location = New System.Drawing.Point(249, 16)
        Me.lbDesciva.Name = "lbDesciva"
        Me.lbDesciva.NTSDbField = ""
        Me.lbDesciva.Size = New System.Drawing.Size(259, 20)
        Me.lbDesciva.TabIndex = 80
        '
        'lbTitoloIva
        '
        Me.lbTitoloIva.AutoSize = True
        Me.lbTitoloIva.BackColor = System.Drawing.Color.Transparent
        Me.lbTitoloIva.Location = New System.Drawing.Point(12, 17)
        Me.lbTitoloIva.Name = "lbTitoloIva"
        Me.lbTitoloIva.NTSDbField = ""
        Me.lbTitoloIva.Size = New System.Drawing.Size(176, 13)
        Me.lbTitoloIva.TabIndex = 4
        Me.lbTitoloIva.Text = "Operazioni da associare al cod. IVA"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(514, 16)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(83, 22)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"
        '
        'cmdCancella
        '
        Me.cmdCancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancella.Location = New System.Drawing.Point(514, 40)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(83, 22)
        Me.cmdCancella.TabIndex = 1
        Me.cmdCancella.Text = "C&ancella riga"
        '
        'grUsat
        '
        Me.grUsat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grUsat.EmbeddedNavigator.Name = ""
        Me.grUsat.Location = New System.Drawing.Point(0, 0)
        Me.grUsat.MainView = Me.grvUsat
        Me.grUsat.Name = "grUsat"
        Me.grUsat.Size = New System.Drawing.Size(609, 330)
        Me.grUsat.TabIndex = 6
        Me.grUsat.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUsat})
        '
        'grvUsat
        '
        Me.grvUsat.ActiveFilterEnabled = False
        Me.grvUsat.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.mu_codusat, Me.xx_codusat, Me.mu_descr, Me.mu_tipmov, Me.mu_quant, Me.mu_importo, Me.xx_ceduto, Me.mu_segno})
        Me.grvUsat.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvUsat.Enabled = True
        Me.grvUsat.GridControl = Me.grUsat
        Me.grvUsat.Name = "grvUsat"
        Me.grvUsat.NTSAllowDelete = True
        Me.grvUsat.NTSAllowInsert = True
        Me.grvUsat.NTSAllowUpdate = True
        Me.grvUsat.NTSMenuContext = Nothing
        Me.grvUsat.OptionsCustomization.AllowRowSizing = True
        Me.grvUsat.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvUsat.OptionsNavigation.UseTabKey = False
        Me.grvUsat.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvUsat.OptionsView.ColumnAutoWidth = False
        Me.grvUsat.OptionsView.EnableAppearanceEvenRow = True
        Me.grvUsat.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvUsat.OptionsView.ShowGroupPanel = False
        Me.grvUsat.RowHeight = 16
        '
        'mu_codusat
        '
        Me.mu_codusat.AppearanceCell.Options.UseBackColor = True
        Me.mu_codusat.AppearanceCell.Options.UseTextOptions = True
        Me.mu_codusat.Caption = "Cod. bene"
        Me.mu_codusat.Enabled = True
        Me.mu_codusat.FieldName = "mu_codusat"
        Me.mu_codusat.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_codusat.Name = "mu_codusat"
        Me.mu_codusat.NTSRepositoryComboBox = Nothing
        Me.mu_codusat.NTSRepositoryItemCheck = Nothing
        Me.mu_codusat.NTSRepositoryItemText = Nothing
        Me.mu_codusat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_codusat.OptionsFilter.AllowFilter = False
        Me.mu_codusat.Visible = True
        Me.mu_codusat.VisibleIndex = 0
        '
        'xx_codusat
        '
        Me.xx_codusat.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.xx_codusat.AppearanceCell.Options.UseBackColor = True
        Me.xx_codusat.AppearanceCell.Options.UseTextOptions = True
        Me.xx_codusat.Caption = "Descr. bene"
        Me.xx_codusat.Enabled = False
        Me.xx_codusat.FieldName = "xx_codusat"
        Me.xx_codusat.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_codusat.Name = "xx_codusat"
        Me.xx_codusat.NTSRepositoryComboBox = Nothing
        Me.xx_codusat.NTSRepositoryItemCheck = Nothing
        Me.xx_codusat.NTSRepositoryItemText = Nothing
        Me.xx_codusat.OptionsColumn.AllowEdit = False
        Me.xx_codusat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_codusat.OptionsColumn.ReadOnly = True
        Me.xx_codusat.OptionsFilter.AllowFilter = False
        Me.xx_codusat.Visible = True
        Me.xx_codusat.VisibleIndex = 1
        '
        'mu_descr
        '
        Me.mu_descr.AppearanceCell.Options.UseBackColor = True
        Me.mu_descr.AppearanceCell.Options.UseTextOptions = True
        Me.mu_descr.Caption = "Descrizione"
        Me.mu_descr.Enabled = True
        Me.mu_descr.FieldName = "mu_descr"
        Me.mu_descr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_descr.Name = "mu_descr"
        Me.mu_descr.NTSRepositoryComboBox = Nothing
        Me.mu_descr.NTSRepositoryItemCheck = Nothing
        Me.mu_descr.NTSRepositoryItemText = Nothing
        Me.mu_descr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_descr.OptionsFilter.AllowFilter = False
        Me.mu_descr.Visible = True
        Me.mu_descr.VisibleIndex = 2
        '
        'mu_tipmov
        '
        Me.mu_tipmov.AppearanceCell.Options.UseBackColor = True
        Me.mu_tipmov.AppearanceCell.Options.UseTextOptions = True
        Me.mu_tipmov.Caption = "Tipo movimento"
        Me.mu_tipmov.Enabled = True
        Me.mu_tipmov.FieldName = "mu_tipmov"
        Me.mu_tipmov.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_tipmov.Name = "mu_tipmov"
        Me.mu_tipmov.NTSRepositoryComboBox = Nothing
        Me.mu_tipmov.NTSRepositoryItemCheck = Nothing
        Me.mu_tipmov.NTSRepositoryItemText = Nothing
        Me.mu_tipmov.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_tipmov.OptionsFilter.AllowFilter = False
        Me.mu_tipmov.Visible = True
        Me.mu_tipmov.VisibleIndex = 3
        '
        'mu_quant
        '
        Me.mu_quant.AppearanceCell.Options.UseBackColor = True
        Me.mu_quant.AppearanceCell.Options.UseTextOptions = True
        Me.mu_quant.Caption = "Quantità"
        Me.mu_quant.Enabled = True
        Me.mu_quant.FieldName = "mu_quant"
        Me.mu_quant.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_quant.Name = "mu_quant"
        Me.mu_quant.NTSRepositoryComboBox = Nothing
        Me.mu_quant.NTSRepositoryItemCheck = Nothing
        Me.mu_quant.NTSRepositoryItemText = Nothing
        Me.mu_quant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_quant.OptionsFilter.AllowFilter = False
        Me.mu_quant.Visible = True
        Me.mu_quant.VisibleIndex = 4
        '
        'mu_importo
        '
        Me.mu_importo.AppearanceCell.Options.UseBackColor = True
        Me.mu_importo.AppearanceCell.Options.UseTextOptions = True
        Me.mu_importo.Caption = "Importo"
        Me.mu_importo.Enabled = True
        Me.mu_importo.FieldName = "mu_importo"
        Me.mu_importo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_importo.Name = "mu_importo"
        Me.mu_importo.NTSRepositoryComboBox = Nothing
        Me.mu_importo.NTSRepositoryItemCheck = Nothing
        Me.mu_importo.NTSRepositoryItemText = Nothing
        Me.mu_importo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_importo.OptionsFilter.AllowFilter = False
        Me.mu_importo.Visible = True
        Me.mu_importo.VisibleIndex = 5
        '
        'xx_ceduto
        '
        Me.xx_ceduto.AppearanceCell.Options.UseBackColor = True
        Me.xx_ceduto.AppearanceCell.Options.UseTextOptions = True
        Me.xx_ceduto.Caption = "Ceduto"
        Me.xx_ceduto.Enabled = True
        Me.xx_ceduto.FieldName = "xx_ceduto"
        Me.xx_ceduto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_ceduto.Name = "xx_ceduto"
        Me.xx_ceduto.NTSRepositoryComboBox = Nothing
        Me.xx_ceduto.NTSRepositoryItemCheck = Nothing
        Me.xx_ceduto.NTSRepositoryItemText = Nothing
        Me.xx_ceduto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_ceduto.OptionsFilter.AllowFilter = False
        Me.xx_ceduto.Visible = True
        Me.xx_ceduto.VisibleIndex = 6
        '
        'mu_segno
        '
        Me.mu_segno.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.mu_segno.AppearanceCell.Options.UseBackColor = True
        Me.mu_segno.AppearanceCell.Options.UseTextOptions = True
        Me.mu_segno.Caption = "Segno"
        Me.mu_segno.Enabled = False
        Me.mu_segno.FieldName = "mu_segno"
        Me.mu_segno.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mu_segno.Name = "mu_segno"
        Me.mu_segno.NTSRepositoryComboBox = Nothing
        Me.mu_segno.NTSRepositoryItemCheck = Nothing
        Me.mu_segno.NTSRepositoryItemText = Nothing
        Me.mu_segno.OptionsColumn.AllowEdit = False
        Me.mu_segno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mu_segno.OptionsColumn.ReadOnly = True
        Me.mu_segno.OptionsFilter.AllowFilter = False
        Me.mu_segno.Visible = True
        Me.mu_segno.VisibleIndex = 7
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGrid.Appearance.Options.UseBackColor = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grUsat)
        Me.pnGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 71)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(609, 330)
        Me.pnGrid.TabIndex = 7
        Me.pnGrid.Text = "NtsPanel1"
        '
        'FRMCGUSAT
        '
        Me.ClientSize = New System.Drawing.Size(609, 401)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnTop)
        Me.MinimizeBox = False
        Me.Name = "FRMCGUSAT"
        Me.NTSLastControlFocussed = Me.grUsat
        Me.Text = "Gestione del margine: movimenti"
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.grUsat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvUsat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New()
        MyBase.New()

        SyncLock __ENCList
            __ENCList.Add(New WeakReference(Me))
        End SyncLock


    End Sub

    Private components As System.ComponentModel.IContainer

End Class
