Partial Class FRMCGPRIN
  Inherits SytaVan.FRM__CHIL

  'NOTA: la procedura che segue č richiesta da Progettazione Windows Form.
  'Puň essere modificata in Progettazione Windows Form.  
  'Non modificarla nell'editor del codice.
  Private Sub InitializeComponentPart7()
    '
    'cmdPartitario
    '
    Me.cmdPartitario.Location = New System.Drawing.Point(520, 26)
    Me.cmdPartitario.Name = "cmdPartitario"
    Me.cmdPartitario.NTSContextMenu = Nothing
    Me.cmdPartitario.Size = New System.Drawing.Size(80, 20)
    Me.cmdPartitario.TabIndex = 71
    Me.cmdPartitario.Text = "&Partitario"
    '
    'cmdCa
    '
    Me.cmdCa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdCa.ImagePath = ""
    Me.cmdCa.ImageText = ""
    Me.cmdCa.Location = New System.Drawing.Point(603, 26)
    Me.cmdCa.Name = "cmdCa"
    Me.cmdCa.NTSContextMenu = Nothing
    Me.cmdCa.Size = New System.Drawing.Size(80, 20)
    Me.cmdCa.TabIndex = 70
    Me.cmdCa.Text = "Cont. &Analitica"
    '
    'cmdScadenze
    '
    Me.cmdScadenze.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdScadenze.ImagePath = ""
    Me.cmdScadenze.ImageText = ""
    Me.cmdScadenze.Location = New System.Drawing.Point(686, 26)
    Me.cmdScadenze.Name = "cmdScadenze"
    Me.cmdScadenze.NTSContextMenu = Nothing
    Me.cmdScadenze.Size = New System.Drawing.Size(80, 20)
    Me.cmdScadenze.TabIndex = 69
    Me.cmdScadenze.Text = "&Scadenze"
    '
    'edTotDare
    '
    Me.edTotDare.Cursor = System.Windows.Forms.Cursors.Default
    Me.edTotDare.EditValue = "0"
    Me.edTotDare.Enabled = False
    Me.edTotDare.Location = New System.Drawing.Point(77, 26)
    Me.edTotDare.Name = "edTotDare"
    Me.edTotDare.NTSDbField = ""
    Me.edTotDare.NTSFormat = "0"
    Me.edTotDare.NTSForzaVisZoom = False
    Me.edTotDare.NTSOldValue = ""
    Me.edTotDare.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.edTotDare.Properties.Appearance.Options.UseBackColor = True
    Me.edTotDare.Properties.Appearance.Options.UseTextOptions = True
    Me.edTotDare.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.edTotDare.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.edTotDare.Properties.AppearanceDisabled.Options.UseForeColor = True
    Me.edTotDare.Properties.AutoHeight = False
    Me.edTotDare.Properties.MaxLength = 65536
    Me.edTotDare.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.edTotDare.Size = New System.Drawing.Size(87, 20)
    Me.edTotDare.TabIndex = 67
    Me.edTotDare.TabStop = False
    '
    'lbHelp
    '
    Me.lbHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbHelp.BackColor = System.Drawing.Color.Transparent
    Me.lbHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbHelp.ForeColor = System.Drawing.Color.Blue
    Me.lbHelp.Location = New System.Drawing.Point(3, 4)
    Me.lbHelp.Name = "lbHelp"
    Me.lbHelp.NTSDbField = ""
    Me.lbHelp.Size = New System.Drawing.Size(586, 20)
    Me.lbHelp.TabIndex = 66
    Me.lbHelp.Text = "Inserire il cod. cliente ed il tot. documento"
    Me.lbHelp.Tooltip = ""
    Me.lbHelp.UseMnemonic = False
    '
    'FRMCGPRIN
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(772, 505)
    Me.Controls.Add(Me.pnCorpo)
    Me.Controls.Add(Me.fmFilt)
    Me.Controls.Add(Me.pnTestata)
    Me.Controls.Add(Me.pnPiede)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Name = "FRMCGPRIN"
    Me.NTSLastControlFocussed = Me.grContr
    Me.Text = "GESTIONE PRIMA NOTA"
    CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grIva, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvIva, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnCorpo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnCorpo.ResumeLayout(False)
    CType(Me.grContr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvContr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnIVA, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnIVA.ResumeLayout(False)
    CType(Me.fmIVA, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmIVA.ResumeLayout(False)
    Me.fmIVA.PerformLayout()
    CType(Me.edTotiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edTotimp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NtsPanel1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.NtsPanel1.ResumeLayout(False)
    Me.NtsPanel1.PerformLayout()
    CType(Me.edCodCcos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edCodbanc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edCodpaga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAnnpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edTotdocv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAlfpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edTotdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumpro2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edRegiva2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edRegiva1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAlfpro2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAlfpro1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumpro1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edDtcomPlaf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edDtcomIva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmFilt, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmFilt.ResumeLayout(False)
    CType(Me.grFilt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvFilt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnFiltTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnFiltTop.ResumeLayout(False)
    Me.pnFiltTop.PerformLayout()
    CType(Me.edFiltConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edFiltDataDa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edFiltCauc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cbFiltTipo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edFiltDataA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnDocumento, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnDocumento.ResumeLayout(False)
    Me.pnDocumento.PerformLayout()
    CType(Me.edCambio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edValuta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edDatdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAlfdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edCausale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cbEscomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEsaltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edDatreg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumreg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnFisso, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnFisso.ResumeLayout(False)
    Me.pnFisso.PerformLayout()
    CType(Me.pnTestata, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTestata.ResumeLayout(False)
    CType(Me.pnPiede, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnPiede.ResumeLayout(False)
    Me.pnPiede.PerformLayout()
    CType(Me.edDiff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edTotAvere.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edSaldo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edTotDare.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
