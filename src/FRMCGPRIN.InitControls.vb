' Prepares a child accounting-entry form's controls in one pass: toolbar glyphs, in-memory
' code/description lookup tables, the header editors, the two entry grids and the filter panel.
' Fixed lookup tables are built first, plus one filled from the rows that oClePrin.GetTipacq puts
' into a local DataSet. These tables are bound to combo boxes and grid combo columns through their
' "cod" and "val" columns. Each editor gets its caption from oApp.Tr and its format, length or
' range, all relying on the shared oApp and oMenu objects. The whole setup runs between two
' InitControlsBeginEndInit calls and ends with a script hook that sees the finished configuration.
Partial Public Class FRMCGPRIN
  Inherits FRM__CHIL

  ''' <summary>
  ''' The configuration is bracketed by InitControlsBeginEndInit(Me, False) and
  ''' InitControlsBeginEndInit(Me, True). The outer Catch does not rethrow, so the closing call also
  ''' runs when a step fails. Being Overridable, a derived form can replace or extend this setup.
  ''' </summary>
  Public Overridable Sub InitControls()
    ' Opens the bracket before any control property is touched; the matching call with True sits
    ' after the outer Try so it is reached on both success and failure.
    Me.InitControlsBeginEndInit(Me, False)
    ' oDs is declared outside the Try so the Finally block can clear its tables. oFmtNumDec9 shows
    ' nine decimals with thousands grouping (1234.5 appears as 1,234.500000000) and is used by
    ' both exchange-rate fields, edCambio and pn_cambio.
    Dim oDs As New System.Data.DataSet, oFmtNumDec9 As String = "#,##0.000000000"
    Try
      ' Inner Try: if assigning one glyph path throws, the glyphs after it are skipped, but
      ' control setup continues instead of jumping to the outer error handler. Each path is
      ' oApp.ChildImageDir followed by a backslash and the file name.
      Try
        Me.tlbNuovo.GlyphPath = oApp.ChildImageDir & "\new.gif"
        Me.tlbNuovoScad.GlyphPath = oApp.ChildImageDir & "\doc_2.gif"
        Me.tlbApri.GlyphPath = oApp.ChildImageDir & "\open.gif"
        Me.tlbSalva.GlyphPath = oApp.ChildImageDir & "\save.gif"
        Me.tlbCancella.GlyphPath = oApp.ChildImageDir & "\delete.gif"
        Me.tlbRipristina.GlyphPath = oApp.ChildImageDir & "\restore.gif"
        Me.tlbZoom.GlyphPath = oApp.ChildImageDir & "\zoom.gif"
        Me.tlbRecordCancellaContr.GlyphPath = oApp.ChildImageDir & "\recdelete.gif"
        Me.tlbRecordRipristinaContr.GlyphPath = oApp.ChildImageDir & "\recrestore.gif"
        Me.tlbStrumenti.GlyphPath = oApp.ChildImageDir & "\options.gif"
        Me.tlbIntegr.GlyphPath = oApp.ChildImageDir & "\int.gif"
        Me.tlbValuta.GlyphPath = oApp.ChildImageDir & "\val.gif"
        Me.tlbNavigazione.GlyphPath = oApp.ChildImageDir & "\navigazione.gif"
        Me.tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
        Me.tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
      Catch ex As Exception
#If Debug Then
        ' Only Debug builds keep the exception in a local where it can be inspected; in other
        ' builds a glyph error leaves no trace.
        Dim oErr As Exception = ex
#End If
      End Try
      ' Outside the inner Try, so a tooltip failure goes to the outer Catch and skips every step
      ' below.
      Me.tlbMain.NTSSetToolTip()

      ' Every lookup table below has a string or integer "cod" value column and a string "val"
      ' display column, which is why each combo setup passes the pair "val", "cod".
      Dim oTable As New System.Data.DataTable, oRow As System.Data.DataRow
      Dim oTable2 As New System.Data.DataTable, oRow2 As System.Data.DataRow
      Dim oTable3 As New System.Data.DataTable, oRow3 As System.Data.DataRow
      Dim oTable4 As New System.Data.DataTable, oRow4 As System.Data.DataRow
      Dim oTable5 As New System.Data.DataTable, oRow5 As System.Data.DataRow
      Dim oTable6 As New System.Data.DataTable, oRow6 As System.Data.DataRow
      Dim oTable7 As New System.Data.DataTable, oRow7 As System.Data.DataRow


      oTable.Columns.Add("cod", GetType(System.String))
      oTable.Columns.Add("val", GetType(System.String))

      oTable.Rows.Add(New Object() {"C", "Corrente"})
      oTable.Rows.Add(New Object() {"P", "Precedente"})
      oTable.Rows.Add(New Object() {"A", "Altro"})
      ' AcceptChanges marks the added rows as unchanged, so the bound controls get them as
      ' original data and not as pending inserts.
      oTable.AcceptChanges()


      oTable2.Columns.Add("cod", GetType(System.String))
      oTable2.Columns.Add("val", GetType(System.String))

      ' The first row's code is a single space, meaning not set; the same convention is used for
      ' oTable4, oTable5 and oTable6. The code is a space, not an empty string.
      oTable2.Rows.Add(New Object() {" ", "Da impostare"})
      oTable2.Rows.Add(New Object() {"M", "Merci"})
      oTable2.Rows.Add(New Object() {"S", "Servizi"})
      oTable2.Rows.Add(New Object() {"A", "Noleggio/Leasing Autovettura"})
      oTable2.Rows.Add(New Object() {"B", "Noleggio/Leasing Caravan"})
      oTable2.Rows.Add(New Object() {"C", "Noleggio/Leasing Altri veicoli"})
      oTable2.Rows.Add(New Object() {"D", "Noleggio/Leasing Unità da diporto"})
      oTable2.Rows.Add(New Object() {"E", "Noleggio/Leasing Aeromobili"})
      oTable2.AcceptChanges()

      oTable3.Columns.Add("cod", GetType(System.String))
      oTable3.Columns.Add("val", GetType(System.String))

      ' GetTipacq fills oDs, and the loop reads Tables(0), so the call must leave at least one
      ' table there. Otherwise the indexing throws, the outer Catch handles it and every step
      ' after this one is skipped.
      oClePrin.GetTipacq(oDs)
      For Each oRow In oDs.Tables(0).Rows
        ' Each database row becomes one lookup row: tb_codtacq goes to "cod" and tb_destacq to
        ' "val", both turned into text with ToString.
        oTable3.Rows.Add(New Object() {oRow.Item("tb_codtacq").ToString, oRow.Item("tb_destacq").ToString}) '109
      Next
      oTable3.AcceptChanges()

      oTable4.Columns.Add("cod", GetType(System.String))
      oTable4.Columns.Add("val", GetType(System.String))

      oTable4.Rows.Add(New Object() {" ", "Da impostare"})
      oTable4.Rows.Add(New Object() {"O", "Operatore"})
      oTable4.Rows.Add(New Object() {"P", "Privati"})
      oTable4.Rows.Add(New Object() {"S", "Servizi"})
      oTable4.Rows.Add(New Object() {"C", "Cess. autofatt. servizi"})
      oTable4.AcceptChanges()

      oTable5.Columns.Add("cod", GetType(System.String))
      oTable5.Columns.Add("val", GetType(System.String))

      oTable5.Rows.Add(New Object() {" ", "Da impostare"})
      oTable5.Rows.Add(New Object() {"A", "Senza add. imposta"})
      oTable5.Rows.Add(New Object() {"N", "Con add. imposta"})
      oTable5.Rows.Add(New Object() {"S", "Servizi"})
      oTable5.AcceptChanges()


      oTable6.Columns.Add("cod", GetType(System.String))
      oTable6.Columns.Add("val", GetType(System.String))

      oTable6.Rows.Add(New Object() {" ", "Da impostare"})
      oTable6.Rows.Add(New Object() {"A", "Altre attività"})
      oTable6.Rows.Add(New Object() {"N", "Non interessa"})
      oTable6.Rows.Add(New Object() {"S", "Servizi"})
      oTable6.AcceptChanges()

      oTable7.Columns.Add("cod", GetType(System.String))
      oTable7.Columns.Add("val", GetType(System.String))

      ' One table feeds two combos: pn_darave in the contropartite grid and MI_DARAVE in the IVA
      ' grid.
      oTable7.Rows.Add(New Object() {"D", "Dare"})
      oTable7.Rows.Add(New Object() {"A", "Avere"})
      oTable7.AcceptChanges()

      Dim oTable8 As New System.Data.DataTable, oRow8 As System.Data.DataRow

      ' "cod" is Int32 here, so the DataTable converts the strings "0", "2" and "3" to integers on
      ' Add. There is no row with code 1.
      oTable8.Columns.Add("cod", GetType(System.Int32))
      oTable8.Columns.Add("val", GetType(System.String))

      oTable8.Rows.Add(New Object() {"0", "Una volta"})
      oTable8.Rows.Add(New Object() {"2", "Fino a residuo = 0"})
      oTable8.Rows.Add(New Object() {"3", "Fino a cambio sequenza"})
      oTable8.AcceptChanges()

      cbEscomp.DataSource = oTable
      cbEscomp.DisplayMember = "val"
      cbEscomp.ValueMember = "cod"

      Dim oTableAPPOGG As New System.Data.DataTable
      oTableAPPOGG.Columns.Add("cod", GetType(System.String))
      oTableAPPOGG.Columns.Add("val", GetType(System.String))
      oTableAPPOGG.Rows.Add(New Object() {"N", "No"})
      oTableAPPOGG.Rows.Add(New Object() {"A", "Acq. da non resid. Rapp.fisc."})
      oTableAPPOGG.Rows.Add(New Object() {"D", "Quote gas"})
      oTableAPPOGG.Rows.Add(New Object() {"E", "Certificati gas e energia"})
      oTableAPPOGG.Rows.Add(New Object() {"G", "Gas e energia da rivendita"})
      oTableAPPOGG.Rows.Add(New Object() {"F", "Fabbricati compravendita"})
      oTableAPPOGG.Rows.Add(New Object() {"H", "Hi-tech telefonia"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"I", "Hi-tech computer"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"M", "Manutenzione edifici"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"O", "Oro da investimento"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"Q", "Oro industriale"}) 'Vedi DL 119/2018 - From 1/1/2020
      oTableAPPOGG.Rows.Add(New Object() {"P", "Pallet"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"R", "Rottami ferrosi"})
      oTableAPPOGG.Rows.Add(New Object() {"S", "Subappalto"})
      oTableAPPOGG.Rows.Add(New Object() {"T", "Supermercati"}) '2015
      oTableAPPOGG.Rows.Add(New Object() {"V", "Prod. lapidei"}) '2015
      oTableAPPOGG.AcceptChanges()

      ' Each editor gets oMenu, a caption from oApp.Tr (a numeric key plus default text) and then
      ' type-specific arguments. Numeric editors pass a format string, a length and a minimum and
      ' maximum; edNumreg takes 9 digits, from 0 to 999999999.
      Me.edDatreg.NTSSetParam(oMenu, oApp.Tr(Me, 128230022938776420, "Data registrazione"), False)
      Me.edNumreg.NTSSetParam(oMenu, oApp.Tr(Me, 128230022938932593, "Numero registrazione"), "0", 9, 0, 999999999)
      Me.edNumreg.NTSForzaVisZoom = True
      ' NTSSetParamTabe takes a table number as its last argument instead of a format; the same
      ' numbers recur for matching grid columns, such as 86 for the causale fields and 3 for the
      ' account fields.
      Me.edEsaltro.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022939088766, "Esercizio di competenza"), 170)
      Me.cbEscomp.NTSSetParam(oApp.Tr(Me, 128230022939244939, "Esercizio registrazione"))
      Me.edCambio.NTSSetParam(oMenu, oApp.Tr(Me, 128230022939401112, "Cambio"), oFmtNumDec9, 20, 0, 99999999)
      Me.edValuta.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022939557285, "Codice valuta"), 301)
      Me.edDatdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022939713458, "Data documento"), True)
      Me.edNumdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022939869631, "Numero documento"), "0", 9, 0, 999999999)
      ' Every series field uses CLN__STD.SerieMaxLen: document, partita and protocol series in the
      ' header and in both grids. They therefore always share one length limit.
      Me.edAlfdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940025804, "Serie documento"), CLN__STD.SerieMaxLen, False)
      Me.edDescr.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940181977, "Descrizione aggiuntiva"), 255)
      Me.edCausale.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022940338150, "Codice causale contabile"), 86)
      Me.edAnnpar.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940494323, "Anno partita"), "0", 4, 0, 2099)
      Me.edNumpar.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940650496, "Numero partita"), "0", 9, 0, 999999999)
      Me.edAlfpar.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940806669, "Serie partita"), CLN__STD.SerieMaxLen, False)
      ' Amounts in foreign currency use oApp.FormatImpVal and amounts in base currency use
      ' oApp.FormatImporti; the grid columns below keep the same split between their valuta and
      ' non-valuta pairs.
      Me.edTotdocv.NTSSetParam(oMenu, oApp.Tr(Me, 128230022940962842, "Totale documento in valuta"), oApp.FormatImpVal)
      Me.edTotdoc.NTSSetParam(oMenu, oApp.Tr(Me, 128230022941119015, "Totale documento"), oApp.FormatImporti)
      Me.edRegiva1.NTSSetParam(oMenu, oApp.Tr(Me, 128230022941275188, "Numero registro IVA"), "0", 3, 0, 999)
      ' Configured as a table editor, then both nMaxLen and Properties.MaxLength are set to 16.
      ' They come after NTSSetParamTabe, so these assignments are what stays in effect.
      Me.edConto.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230022941431361, "Conto cliente/fornitore"), 3)
      Me.edConto.nMaxLen = 16
      Me.edConto.Properties.MaxLength = 16
      Me.edAlfpro1.NTSSetParam(oMenu, oApp.Tr(Me, 128230022941587534, "Serie protocollo"), CLN__STD.SerieMaxLen, False)
      Me.edNumpro1.NTSSetParam(oMenu, oApp.Tr(Me, 128230022941743707, "Numero protocollo"), "0", 9, 0, 999999999)
      Me.edDtcomPlaf.NTSSetParam(oMenu, oApp.Tr(Me, 128230022941899880, "Data competenza Plafond"), False)
      Me.edDtcomIva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942056053, "Data competenza IVA"), False)
      Me.edRegiva2.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942212226, "Numero secondo registro IVA"), "0", 3, 0, 999)
      Me.edAlfpro2.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942368399, "Serie secondo protocollo"), CLN__STD.SerieMaxLen, False)
      Me.edNumpro2.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942524572, "Numero secondo protocollo"), "0", 9, 0, 999999999)
      Me.edDiff.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942680745, "Differenza Dare/Avere"), oApp.FormatImporti)
      Me.edTotAvere.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942836918, "Totale Avere"), oApp.FormatImporti)
      Me.edSaldo.NTSSetParam(oMenu, oApp.Tr(Me, 128230022942993091, "Saldo attuale"), oApp.FormatImporti)
      Me.edTotDare.NTSSetParam(oMenu, oApp.Tr(Me, 128230022943149264, "Totale Dare"), oApp.FormatImporti)
      Me.edTotiva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022943305437, "Totale IVA"), oApp.FormatImporti)
      Me.edTotimp.NTSSetParam(oMenu, oApp.Tr(Me, 128230022943461610, "Totale Imponibile"), oApp.FormatImporti)
      ' Despite its name, edCodCcos is set up as a four-digit number from 0 to 2099, captioned as
      ' the year of the client/supplier list.
      Me.edCodCcos.NTSSetParam(oMenu, oApp.Tr(Me, 128278579323391000, "Anno elenco allegati Clienti/fornitori"), "0", 4, 0, 2099) '30/03/2011 bis
      Me.edCodpaga.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230023056062343, "Codice pagamento"), 215)
      Me.edCodbanc.NTSSetParamTabe(oMenu, oApp.Tr(Me, 128230023056218516, "Codice nostra banca"), 62)

      ' The grvContr grid columns use typed variants (NUM, STR, DATA, CMB, CHK and their Tabe
      ' forms); the suffix decides which extra arguments follow the caption.
      Me.grvContr.NTSSetParam(oMenu, oApp.Tr(Me, 128230022943617783, "Contropartite"))
      Me.pn_conto.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022943773956, "Conto"), 3)
      Me.xx_conto.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022943930129, "Descrizione conto"), 30)
      Me.pn_dareval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022944086302, "Dare valuta"), oApp.FormatImpVal, 20)
      Me.pn_dare.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022944242475, "Dare"), oApp.FormatImporti, 20)
      Me.pn_avereval.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022944398648, "Avere valuta"), oApp.FormatImpVal, 20)
      Me.pn_avere.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022944554821, "Avere"), oApp.FormatImporti, 20)
      ' The combo column shows "val" (Dare/Avere) and stores "cod" (D or A) from oTable7.
      Me.pn_darave.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022944710994, "D/A"), oTable7, "val", "cod")
      Me.xx_impvalda.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022944867167, "Importo valuta"), oApp.FormatImpVal, 20)
      Me.xx_importoda.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022945023340, "Importo"), oApp.FormatImporti, 20)
      Me.pn_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022945179513, "Descr. suppl."), 255)
      Me.pn_numpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022945335686, "Num. partita"), "0", 9, 0, 999999999)
      Me.pn_datini.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022945491859, "Da data comp."), False)
      Me.pn_datfin.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022945648032, "A data comp."), False)
      Me.pn_dtvaluta.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128230022945804205, "Data valuta"), False)
      Me.pn_controp.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022945960378, "Controp."), 3)
      Me.xx_descontrop.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022946116551, "Descr. controp."), 30)
      Me.pn_alfpar.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022946272724, "Serie partita"), CLN__STD.SerieMaxLen, False)
      ' Unlike the header partita year, this column rejects years below 1900.
      Me.pn_annpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022946428897, "Anno partita"), "0", 4, 1900, 2099)
      Me.xx_desriga.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022946585070, "Descr. riga"), 30)
      Me.pn_csriga.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022946741243, "Num. riga causale"), "0", 4)
      Me.pn_codvalu.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022946897416, "Valuta"), 301)
      Me.xx_desvalu.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022947053589, "Desc. valuta"), 10)
      Me.pn_cambio.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022947209762, "Cambio"), oFmtNumDec9, 20, 0, 99999999)
      Me.pn_movincp.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022947365935, "Tipo mov. inc/pag"), "0", 1)
      Me.pn_movcron.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022947522108, "Tipo mov. cronologico"), "0", 1)
      Me.pn_descauc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022947678281, "Descr. causale"), 30)
      Me.pn_codstsa.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022947834454, "Codice punto att."), "0", 4)
      Me.xx_descss.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022947990627, "Descr. punto att."), 50)
      ' Bound to oTable8, whose "cod" is Int32, so this column's stored value is the integer 0, 2
      ' or 3 and not text.
      Me.xx_tipoop.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022948146800, "Tipo operatività"), oTable8, "val", "cod") '2015
      Me.grvIva.NTSSetParam(oMenu, oApp.Tr(Me, 128230022948302973, "IVA"))
      Me.MI_CONTO.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022948459146, "Sottoconto IVA"), 6)
      Me.MI_DARAVE.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022948615319, "Dare/Avere"), oTable7, "val", "cod")
      Me.MI_CODIVA.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022948771492, "Cod. IVA"), 110)
      ' Rate and non-deductible percentage both use oApp.FormatSconti with a range of -100 to 100,
      ' so negative percentages are accepted.
      Me.MI_ALIQIVA.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022948927665, "Aliq."), oApp.FormatSconti, 6, -100, 100)
      Me.MI_IMPORTO.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022949083838, "Iva"), oApp.FormatImporti, 20)
      Me.MI_IMPVAL.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022949240011, "Iva Val."), oApp.FormatImpVal, 20)
      ' The only combo whose choices come from the database: its list is whatever GetTipacq
      ' returned when this form was initialised.
      Me.MI_TIPACQ.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022949396184, "Tipo Acq."), oTable3, "val", "cod")
      Me.MI_INDETR.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022949552357, "Indetr."), oApp.FormatSconti, 6, -100, 100)
      Me.MI_IMPONIB.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022949708530, "Imponibile"), oApp.FormatImporti, 20)
      Me.MI_IMPONIBVAL.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022949864703, "Imponibile Val."), oApp.FormatImpVal, 20)
      Me.xx_descr1.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022950020876, "Descr. sottoc. IVA"), 30, False)
      Me.xx_desciva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128230022950177049, "Descr. IVA"), 30, True)
      Me.mi_codagr.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 128230022950333222, "Cod. IVA agricola"), 110)
      ' These four IVA columns each use their own fixed table, and every one starts with the
      ' single-space not-set row.
      Me.mi_flcee.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022950489395, "Natura operaz."), oTable2, "val", "cod")
      Me.mi_flrsm1.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022950645568, "RSM Cessioni"), oTable4, "val", "cod")
      Me.mi_flrsm2.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022950801741, "RSM Acquisti"), oTable5, "val", "cod")
      Me.mi_mista.NTSSetParamCMB(oMenu, oApp.Tr(Me, 128230022950957914, "Attività mista"), oTable6, "val", "cod")

      Me.mi_codforf.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022951114087, "Cod % forfait iva"), "0", 4, 0, 9999)
      Me.mi_topagr.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128230022951270260, "Tipo operaz. agricola"), "0", 4, 0, 9999)
      Me.xx_revcharge.NTSSetParamCMB(oMenu, oApp.Tr(Me, 129775841072610727, "Reverse charge acquisti Italia"), oTableAPPOGG, "val", "cod")
      Me.mi_dtcomiva.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129847382526789296, "Data competenza Iva"), False)
      Me.mi_dtcomplaf.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129847382547708068, "Data competenza Plafond"), False)
      ' Check columns pass "S" and "N" as the values stored for checked and unchecked; xpn_integr
      ' and mi_nospes use the same pair.
      Me.xx_rsmvidim.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130408996877049306, "Richiesta vidimazione RSM"), "S", "N")
      Me.xx_rsmdtvidim.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130408997231841231, "Data vidimazione RSM"), True)
      Me.mi_nospes.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130627651853557571, "Escludi da spesometro"), "S", "N")

      ' Filter-type choices with integer codes 0 to 2, bound directly to cbFiltTipo like cbEscomp.
      Dim oTable9 As New DataTable, oRow9 As DataRow 'openperiod2018
      oTable9.Columns.Add("cod", GetType(System.Int32))
      oTable9.Columns.Add("val", GetType(System.String))
      ' The current user's name is joined into the default text before oApp.Tr receives it, so
      ' this caption changes with whoever is logged in.
      oTable9.Rows.Add(New Object() {"0", oApp.Tr(Me, 130270814566196764, "Ultime registraz ins./mod. da '|" & oApp.User.Nome & "|'")}) 'sinottico
      oTable9.Rows.Add(New Object() {"1", oApp.Tr(Me, 130270798556060968, "Movimenti con data reg. tra le date ")})
      oTable9.Rows.Add(New Object() {"2", oApp.Tr(Me, 130270798541825668, "Movimenti inseriti/modificati tra le date")})
      oTable9.AcceptChanges()
      Me.cbFiltTipo.DataSource = oTable9
      Me.cbFiltTipo.DisplayMember = "val"
      Me.cbFiltTipo.ValueMember = "cod"
      Me.cbFiltTipo.NTSSetParam(oApp.Tr(Me, 130270789167589121, "Filtri registrazioni esistenti")) 'ATTENZIONE le due maschere (prima nota e movimenti) devono essere uguali
      Me.edFiltCauc.NTSSetParamTabe(oMenu, oApp.Tr(Me, 130270789418065777, "Causale contabile filtro reg. esistenti"), 86)
      Me.edFiltConto.NTSSetParamTabe(oMenu, oApp.Tr(Me, 130270789732565840, "Sottoconto contabile filtro reg. esistenti"), 6)
      ' Both filter dates are limited to a window from one year before to one year after
      ' DateTime.Now. The window is computed only here, so a form left open keeps the bounds from
      ' when it was initialised.
      Me.edFiltDataDa.NTSSetParam(oMenu, oApp.Tr(Me, 130270790123297402, "Data DA filtro reg. esistenti"), False, "D", System.DateTime.Now.AddYears(-1), System.DateTime.Now.AddYears(1))
      Me.edFiltDataA.NTSSetParam(oMenu, oApp.Tr(Me, 130270790358770206, "Data A filtro reg. esistenti"), False, "D", System.DateTime.Now.AddYears(-1), System.DateTime.Now.AddYears(1))
      Me.grvFilt.NTSSetParam(oMenu, oApp.Tr(Me, 129115723119375000, "VISUALIZZAZIONE PRIMA NOTA"))
      Me.grvFilt.NTSAllowInsert = False
      Me.xpn_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129115796487099609, "Data reg."), True)
      Me.xpn_numreg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487109375, "N.reg."), "0", 9, 0, 999999999)
      Me.xpn_causale.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129115796487119140, "Caus."), 86)
      ' The description columns in the filter grid pass 0 as length and True as the last argument,
      ' unlike the sized description columns in the entry grids.
      Me.xxx_causale.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487128906, "Des.Caus."), 0, True)
      Me.xpn_integr.NTSSetParamCHK(oMenu, oApp.Tr(Me, 129115796487138672, "Integr"), "S", "N")
      Me.xpn_conto.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129115796487148437, "Conto"), 3)
      Me.xxx_conto.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487158203, "Descr. conto"), 0, True)
      Me.xpn_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487187500, "Descrizione"), 0, True)
      Me.xpn_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487197265, "Doc. n."), "0", 9, 0, 999999999)
      Me.xpn_alfdoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487207031, "Doc. serie"), CLN__STD.SerieMaxLen, True)
      Me.xpn_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129115796487216797, "Doc. data"), True)
      Me.xpn_dare.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487226562, "Dare"), oApp.FormatImporti, 15)
      Me.xpn_avere.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487236328, "Avere"), oApp.FormatImporti, 15)
      Me.xpn_annpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487246094, "Part. anno"), "0", 4, 0, 9999)
      Me.xpn_alfpar.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487255859, "Part. serie"), CLN__STD.SerieMaxLen, True)
      Me.xpn_numpar.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487265625, "Part. n."), "0", 9, 0, 999999999)
      Me.xpn_alfpro.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487275390, "Alf.prot"), CLN__STD.SerieMaxLen, True)
      Me.xpn_numpro.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487285156, "Num. prot."), "0", 9, 0, 999999999)
      Me.xpn_escomp.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129115796487294922, "Es. comp."), "0", 4, 0, 9999)
      Me.xpn_opnome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129115796487304687, "Operatore"), 20, True)
      ' Disabled after all of its columns are configured, so the column setup above is not
      ' affected by the disabled state.
      Me.grvFilt.Enabled = False

      'controlli obbligatori
      Me.MI_CONTO.NTSSetRichiesto()
      ' MI_CONTO, MI_CODIVA and pn_conto are the only controls marked as required.
      Me.MI_CODIVA.NTSSetRichiesto()
      Me.pn_conto.NTSSetRichiesto()
      Me.edNumpar.NTSForzaVisZoom = True
      Me.edAnnpar.NTSForzaVisZoom = True
      Me.edTotdoc.NTSForzaVisZoom = True
      Me.pn_numpar.NTSForzaVisZoom = True
      Me.pn_annpar.NTSForzaVisZoom = True
      ' pn_codstsa gets a zoom chosen by name instead of the table number used by the Tabe setups.
      Me.pn_codstsa.NTSSetParamZoom("ZOOMANADITASD")

      ' Runs last so a script sees every control already configured and can change any of the
      ' settings above. It is skipped when an earlier step threw, because control jumps to the
      ' Catch.
      Me.NTSScriptExec("InitControls", Me, Nothing)

    Catch ex As Exception
      ' Every failure after the glyph block comes here and is passed to CLN__STD.GestError
      ' together with oApp.InfoError and oApp.ErrorLogFile. It is not rethrown, so the form stays
      ' open with only the steps before the failure applied.
      Dim sOut As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      'se già chiamato le tabelle sono già verrà dato errore
      oDs.Tables.Clear()
    End Try
    ' Reached on both success and failure, and always after the Finally has cleared oDs, so the
    ' bracket opened at the start is always closed.
    Me.InitControlsBeginEndInit(Me, True)
  End Sub

End Class
