Partial Class FRMCGHPRF
#Region " Codice generato da Progettazione Windows Form "
    Inherits SytaVan.FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents lbMemo As SytaVan.NTSLabel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents lbCliente As SytaVan.NTSLabel
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents lbConto As SytaVan.NTSLabel
    Public WithEvents lbDesconto As SytaVan.NTSLabel
    Public WithEvents grvZoom As SytaVan.NTSGridView
    Public WithEvents grZoom As SytaVan.NTSGrid
    Public WithEvents rx_datdoc As SytaVan.NTSGridColumn
    Public WithEvents rx_alfdoc As SytaVan.NTSGridColumn
    Public WithEvents rx_numdoc As SytaVan.NTSGridColumn
    Public WithEvents rx_netto As SytaVan.NTSGridColumn
    Public WithEvents rx_residuo As SytaVan.NTSGridColumn
    Public WithEvents rx_datreg As SytaVan.NTSGridColumn
    Public WithEvents rx_numreg As NTSGridColumn
    Public WithEvents rx_rigareg As NTSGridColumn
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public Overridable Sub InitializeComponent()
        Me.cmdAnnulla = New SytaVan.NTSButton()
        Me.cmdOk = New SytaVan.NTSButton()
        Me.lbMemo = New SytaVan.NTSLabel()
        Me.pnTop = New SytaVan.NTSPanel()
        Me.lbConto = New SytaVan.NTSLabel()
        Me.lbDesconto = New SytaVan.NTSLabel()
        Me.lbCliente = New SytaVan.NTSLabel()
        Me.pnGrid = New SytaVan.NTSPanel()
        Me.grZoom = New SytaVan.NTSGrid()
        Me.grvZoom = New SytaVan.NTSGridView()
        Me.rx_datdoc = New SytaVan.NTSGridColumn()
        Me.rx_alfdoc = New SytaVan.NTSGridColumn()
        Me.rx_numdoc = New SytaVan.NTSGridColumn()
        Me.rx_netto = New SytaVan.NTSGridColumn()
        Me.rx_residuo = New SytaVan.NTSGridColumn()
        Me.rx_datreg = New SytaVan.NTSGridColumn()
        Me.rx_numreg = New SytaVan.NTSGridColumn()
        Me.rx_rigareg = New SytaVan.NTSGridColumn()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.Location = New System.Drawing.Point(514, 40)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 22)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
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
        'lbMemo
        '
        Me.lbMemo.AutoSize = True
        Me.lbMemo.BackColor = System.Drawing.Color.Transparent
        Me.lbMemo.Location = New System.Drawing.Point(12, 16)
        Me.lbMemo.Name = "lbMemo"
        Me.lbMemo.NTSDbField = ""
        Me.lbMemo.Size = New System.Drawing.Size(400, 13)
        Me.lbMemo.TabIndex = 3
        Me.lbMemo.Text = "Le fatture agganciabili per cli/forn, importo e sezione (dare/avere) impostati so" & _
        "no:"
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbConto)
        Me.pnTop.Controls.Add(Me.lbDesconto)
        Me.pnTop.Controls.Add(Me.lbCliente)
        Me.pnTop.Controls.Add(Me.lbMemo)
        Me.pnTop.Controls.Add(Me.cmdOk)
        Me.pnTop.Controls.Add(Me.cmdAnnulla)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(609, 74)
        Me.pnTop.TabIndex = 4
        Me.pnTop.Text = "NtsPanel1"
        '
        'lbConto
        '
        Me.lbConto.BackColor = System.Drawing.Color.Transparent
        Me.lbConto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbConto.Location = New System.Drawing.Point(104, 42)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.Size = New System.Drawing.Size(110, 20)
        Me.lbConto.TabIndex = 81
        '
        'lbDesconto
        '
        Me.lbDesconto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDesconto.BackColor = System.Drawing.Color.Transparent
        Me.lbDesconto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesconto.Location = New System.Drawing.Point(220, 42)
        Me.lbDesconto.Name = "lbDesconto"
        Me.lbDesconto.NTSDbField = ""
        Me.lbDesconto.Size = New System.Drawing.Size(288, 20)
        Me.lbDesconto.TabIndex = 80
        '
        'lbCliente
        '
        Me.lbCliente.AutoSize = True
        Me.lbCliente.BackColor = System.Drawing.Color.Transparent
        Me.lbCliente.Location = New System.Drawing.Point(12, 45)
        Me.lbCliente.Name = "lbCliente"
        Me.lbCliente.NTSDbField = ""
        Me.lbCliente.Size = New System.Drawing.Size(86, 13)
        Me.lbCliente.TabIndex = 4
        Me.lbCliente.Text = "Cliente/fornitore"
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGrid.Appearance.Options.UseBackColor = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grZoom)
        Me.pnGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 74)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(609, 327)
        Me.pnGrid.TabIndex = 5
        Me.pnGrid.Text = "NtsPanel2"
        '
        'grZoom
        '
        Me.grZoom.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grZoom.EmbeddedNavigator
        '
        Me.grZoom.EmbeddedNavigator.Name = ""
        Me.grZoom.Location = New System.Drawing.Point(0, 0)
        Me.grZoom.MainView = Me.grvZoom
        Me.grZoom.Name = "grZoom"
        Me.grZoom.Size = New System.Drawing.Size(609, 327)
        Me.grZoom.TabIndex = 0
        Me.grZoom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvZoom})
        '
        'grvZoom
        '
        Me.grvZoom.ActiveFilterEnabled = False
        Me.grvZoom.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.rx_datdoc, Me.rx_alfdoc, Me.rx_numdoc, Me.rx_netto, Me.rx_residuo, Me.rx_datreg, Me.rx_numreg, Me.rx_rigareg})
        Me.grvZoom.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvZoom.Enabled = True
        Me.grvZoom.GridControl = Me.grZoom
        Me.grvZoom.Name = "grvZoom"
        Me.grvZoom.NTSAllowDelete = True
        Me.grvZoom.NTSAllowInsert = True
        Me.grvZoom.NTSAllowUpdate = True
        Me.grvZoom.NTSMenuContext = Nothing
        Me.grvZoom.OptionsCustomization.AllowRowSizing = True
        Me.grvZoom.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvZoom.OptionsNavigation.UseTabKey = False
        Me.grvZoom.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvZoom.OptionsView.ColumnAutoWidth = False
        Me.grvZoom.OptionsView.EnableAppearanceEvenRow = True
        Me.grvZoom.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvZoom.OptionsView.ShowGroupPanel = False
        Me.grvZoom.RowHeight = 16
        '
        'rx_datdoc
        '
        Me.rx_datdoc.AppearanceCell.Options.UseBackColor = True
        Me.rx_datdoc.AppearanceCell.Options.UseTextOptions = True
        Me.rx_datdoc.Caption = "Data doc."
        Me.rx_datdoc.Enabled = True
        Me.rx_datdoc.FieldName = "rx_datdoc"
        Me.rx_datdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_datdoc.Name = "rx_datdoc"
        Me.rx_datdoc.NTSRepositoryComboBox = Nothing
        Me.rx_datdoc.NTSRepositoryItemCheck = Nothing
        Me.rx_datdoc.NTSRepositoryItemText = Nothing
        Me.rx_datdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_datdoc.OptionsFilter.AllowFilter = False
        Me.rx_datdoc.Visible = True
        Me.rx_datdoc.VisibleIndex = 0
        '
        'rx_alfdoc
        '
        Me.rx_alfdoc.AppearanceCell.Options.UseBackColor = True
        Me.rx_alfdoc.AppearanceCell.Options.UseTextOptions = True
        Me.rx_alfdoc.Caption = "Serie doc."
        Me.rx_alfdoc.Enabled = True
        Me.rx_alfdoc.FieldName = "rx_alfdoc"
        Me.rx_alfdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_alfdoc.Name = "rx_alfdoc"
        Me.rx_alfdoc.NTSRepositoryComboBox = Nothing
        Me.rx_alfdoc.NTSRepositoryItemCheck = Nothing
        Me.rx_alfdoc.NTSRepositoryItemText = Nothing
        Me.rx_alfdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_alfdoc.OptionsFilter.AllowFilter = False
        Me.rx_alfdoc.Visible = True
        Me.rx_alfdoc.VisibleIndex = 1
        '
        'rx_numdoc
        '
        Me.rx_numdoc.AppearanceCell.Options.UseBackColor = True
        Me.rx_numdoc.AppearanceCell.Options.UseTextOptions = True
        Me.rx_numdoc.Caption = "Numero doc."
        Me.rx_numdoc.Enabled = True
        Me.rx_numdoc.FieldName = "rx_numdoc"
        Me.rx_numdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_numdoc.Name = "rx_numdoc"
        Me.rx_numdoc.NTSRepositoryComboBox = Nothing
        Me.rx_numdoc.NTSRepositoryItemCheck = Nothing
        Me.rx_numdoc.NTSRepositoryItemText = Nothing
        Me.rx_numdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_numdoc.OptionsFilter.AllowFilter = False
        Me.rx_numdoc.Visible = True
        Me.rx_numdoc.VisibleIndex = 2
        '
        'rx_netto
        '
        Me.rx_netto.AppearanceCell.Options.UseBackColor = True
        Me.rx_netto.AppearanceCell.Options.UseTextOptions = True
        Me.rx_netto.Caption = "Totale"
        Me.rx_netto.Enabled = True
        Me.rx_netto.FieldName = "rx_netto"
        Me.rx_netto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_netto.Name = "rx_netto"
        Me.rx_netto.NTSRepositoryComboBox = Nothing
        Me.rx_netto.NTSRepositoryItemCheck = Nothing
        Me.rx_netto.NTSRepositoryItemText = Nothing
        Me.rx_netto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_netto.OptionsFilter.AllowFilter = False
        Me.rx_netto.Visible = True
        Me.rx_netto.VisibleIndex = 3
        '
        'rx_residuo
        '
        Me.rx_residuo.AppearanceCell.Options.UseBackColor = True
        Me.rx_residuo.AppearanceCell.Options.UseTextOptions = True
        Me.rx_residuo.Caption = "Residuo"
        Me.rx_residuo.Enabled = True
        Me.rx_residuo.FieldName = "rx_residuo"
        Me.rx_residuo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_residuo.Name = "rx_residuo"
        Me.rx_residuo.NTSRepositoryComboBox = Nothing
        Me.rx_residuo.NTSRepositoryItemCheck = Nothing
        Me.rx_residuo.NTSRepositoryItemText = Nothing
        Me.rx_residuo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_residuo.OptionsFilter.AllowFilter = False
        Me.rx_residuo.Visible = True
        Me.rx_residuo.VisibleIndex = 4
        '
        'rx_datreg
        '
        Me.rx_datreg.AppearanceCell.Options.UseBackColor = True
        Me.rx_datreg.AppearanceCell.Options.UseTextOptions = True
        Me.rx_datreg.Caption = "Data reg."
        Me.rx_datreg.Enabled = True
        Me.rx_datreg.FieldName = "rx_datreg"
        Me.rx_datreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_datreg.Name = "rx_datreg"
        Me.rx_datreg.NTSRepositoryComboBox = Nothing
        Me.rx_datreg.NTSRepositoryItemCheck = Nothing
        Me.rx_datreg.NTSRepositoryItemText = Nothing
        Me.rx_datreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_datreg.OptionsFilter.AllowFilter = False
        Me.rx_datreg.Visible = True
        Me.rx_datreg.VisibleIndex = 5
        '
        'rx_numreg
        '
        Me.rx_numreg.AppearanceCell.Options.UseBackColor = True
        Me.rx_numreg.AppearanceCell.Options.UseTextOptions = True
        Me.rx_numreg.Caption = "Numero reg."
        Me.rx_numreg.Enabled = True
        Me.rx_numreg.FieldName = "rx_numreg"
        Me.rx_numreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_numreg.Name = "rx_numreg"
        Me.rx_numreg.NTSRepositoryComboBox = Nothing
        Me.rx_numreg.NTSRepositoryItemCheck = Nothing
        Me.rx_numreg.NTSRepositoryItemText = Nothing
        Me.rx_numreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_numreg.OptionsFilter.AllowFilter = False
        Me.rx_numreg.Visible = True
        Me.rx_numreg.VisibleIndex = 6
        '
        'rx_rigareg
        '
        Me.rx_rigareg.AppearanceCell.Options.UseBackColor = True
        Me.rx_rigareg.AppearanceCell.Options.UseTextOptions = True
        Me.rx_rigareg.Caption = "Riga"
        Me.rx_rigareg.Enabled = True
        Me.rx_rigareg.FieldName = "rx_rigareg"
        Me.rx_rigareg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.rx_rigareg.Name = "rx_rigareg"
        Me.rx_rigareg.NTSRepositoryComboBox = Nothing
        Me.rx_rigareg.NTSRepositoryItemCheck = Nothing
        Me.rx_rigareg.NTSRepositoryItemText = Nothing
        Me.rx_rigareg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.rx_rigareg.OptionsFilter.AllowFilter = False
        Me.rx_rigareg.Visible = True
        Me.rx_rigareg.VisibleIndex = 7
        '
        'FRMCGHPRF
        '
        Me.ClientSize = New System.Drawing.Size(609, 401)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnTop)
        Me.MinimizeBox = False
        Me.Name = "FRMCGHPRF"
        Me.NTSLastControlFocussed = Me.grZoom
        Me.Text = "Fatture aperte"
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
