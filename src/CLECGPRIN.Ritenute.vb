''' <summary>
''' Withholding taxes (RITENUT and its payments PAGCOMP) and professionals (PRFATT invoices and PRINCPAG collections
''' and payments) of a registration. The withholding and the professional's invoice belong to row 1 of the
''' registration (the customer/supplier row, which the dialogs open for an invoice); payments and collections to
''' their own row.
''' </summary>
Partial Public Class CLECGPRIN

#Region "Ritenute e professionisti (passo 6)"
   Private Shared ReadOnly strTabRit As String() = {"RITENUT|rt", "PAGCOMP|rtp", "PRFATT|rx", "PRINCPAG|rxp"}
   ' @p0 company, @p1 decimals of the amounts, then the conditions
   Private Const SQL_RITENUT As String = "SELECT r.*, c.tb_destpco AS xx_codtpco, t.tb_desctri AS xx_7cdtri, " &
      "ROUND((r.rt_compens - r.rt_7noncon - r.rt_7quopro) * r.rt_percomp / 100, @p1) AS xx_nettoimp FROM RITENUT r " &
      "LEFT JOIN TABCAUS c ON c.codditt = r.codditt AND c.tb_codtpco = r.rt_codtpco " &
      "LEFT JOIN TABCTRI t ON t.codditt = r.codditt AND t.tb_codctri = r.rt_7cdtri WHERE r.codditt = @p0 AND "
   Private Const SQL_XXFATT As String = "f.rx_totdoc AS xx_totdoc, f.rx_iva AS xx_iva, f.rx_netto AS xx_netto, f.rx_nonsogg AS xx_nonsogg, " &
      "f.rx_compens AS xx_compens, f.rx_ritenut AS xx_ritenut, ROUND(f.rx_compens * f.rx_percomp / 100, @p1) AS xx_imponrit, " &
      "f.rx_codrtac AS xxx_codrtac, a.tb_desrtac AS xx_codrtac"
   Private Const SQL_RTAC As String = " LEFT JOIN TABRTAC a ON a.codditt = f.codditt AND a.tb_codrtac = f.rx_codrtac"
   Private bInCalcoloRit As Boolean
   Private strColCambiata As String = ""

   ''' <summary>Withholding managed in the journal entry: by the company (tb_gesrite) on causali with withholding (tb_flriten).</summary>
   Public ReadOnly Property bRitenute As Boolean
      Get
         Return dttDitta.Rows.Count > 0 AndAlso dttTabcauc.Rows.Count > 0 AndAlso NTSCStr(dttDitta.Rows(0)!tb_gesrite) = "S" AndAlso
                NTSCStr(dttTabcauc.Rows(0)!tb_flriten) = "S"
      End Get
   End Property

   ''' <summary>The company is a professional, with a chronological register of collections and payments.</summary>
   Public ReadOnly Property bProfessionista As Boolean
      Get
         Return dttDitta.Rows.Count > 0 AndAlso NTSCStr(dttDitta.Rows(0)!tb_profess) = "S"
      End Get
   End Property

#Region "Ritenute"
   ''' <summary>
   ''' Withholding of an invoice (movement type 1): its RITENUT row from the payee linked to the account (a missing
   ''' payee is offered for creation, VISPEANPE) and from the totals of the document, then the form shows it
   ''' (VISRITFAT). From the VAT grid (dr Nothing) the dialog opens only for a new row or changed totals.
   ''' </summary>
   Public Sub RitenuteFatture(ByVal nTipmovr As Integer, ByVal nConto As Integer, ByVal strDescConto As String, ByVal dImporto As Decimal,
                              ByVal strDarave As String, ByVal dr As DataRow)
      If Not bRitenute Or nTipmovr <> 1 Or nConto = 0 Or dImporto = 0 Then Return
      Dim dt As DataTable = dsPrin.Tables("RITENUT")
      Dim dIva As Decimal = If(bRegistrazIva, dTotIva, 0D)
      Dim drR() As DataRow = dt.Select("rt_rigareg = 1")
      Dim drRit As DataRow = If(drR.Length > 0, drR(0), dt.NewRow)
      If drR.Length > 0 Then
         If dr Is Nothing AndAlso NTSCInt(drRit!rt_conto) = nConto AndAlso NTSCDec(drRit!rt_7totfat) = Math.Abs(dImporto) AndAlso NTSCDec(drRit!rt_iva) = dIva Then Return
      Else
         drRit!rt_rigareg = 1
         drRit!rt_progr = ProssimoProgressivo()
         dt.Rows.Add(drRit)
      End If
      If NTSCInt(drRit!rt_conto) <> nConto Then
         drRit!rt_conto = nConto
         Dim drPerc As DataRow = Percipiente(strDitta, nConto)
         If drPerc Is Nothing Then
            ThrowRemoteEvent("VISPEANPE:", (NTSCInt(oApp.DbScalar("SELECT MAX(ap_codperc) FROM ANAPERC WHERE codditt = @p0", strDitta)) + 1).ToString)
            drPerc = Percipiente(strDitta, nConto)
         End If
         If drPerc IsNot Nothing Then
            drRit!rt_codtpco = NTSCInt(drPerc!ap_codtpco)
            drRit!rt_7codass = NTSCInt(drPerc!ap_7codass)
            ImpostaCausaleRitenuta(drRit, NTSCInt(drPerc!ap_codtpco))
         End If
      End If
      drRit!rt_annpar = nAnnpar : drRit!rt_alfpar = strAlfpar : drRit!rt_numpar = lNumpar
      drRit!rt_datdoc = DataONull(strDatdoc) : drRit!rt_alfdoc = strAlfDoc : drRit!rt_numdoc = lNumdoc
      drRit!rt_7annoc = NTSCDate(strDatreg).Year
      drRit!rt_7totfat = Math.Abs(dImporto) : drRit!rt_iva = dIva : drRit!rt_nonsogg = If(bRegistrazIva, ImponibileNonSoggetto(), 0D)
      RitenuteCalcolaTotali(drRit, 0)
      Mostra("VISRITFAT:", strDescConto)
   End Sub

   ''' <summary>
   ''' Withholding on a payment row (movement type 2 invoices, 5 notule): the open withholdings of the account are
   ''' listed (SALDI; VISSERITF invoices, VISSELRIT notule) and the one chosen gets a PAGCOMP row for this row, with
   ''' the withholding and contributions in proportion to the amount paid; then the form shows it (VISRITPAG).
   ''' </summary>
   Public Sub RitenutePag(ByVal nConto As Integer, ByVal strDescConto As String, ByVal nTipmovr As Integer, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                          ByVal strDarave As String, ByVal bDaCella As Boolean, ByVal dr As DataRow, ByVal bFlag2 As Boolean, ByVal bFlag3 As Boolean)
      If Not bRitenute Or (nTipmovr <> 2 And nTipmovr <> 5) Or nConto = 0 Or dImporto = 0 Then Return
      Dim dtPag As DataTable = dsPrin.Tables("PAGCOMP")
      Dim drP() As DataRow = dtPag.Select("rtp_rigareg = " & nRiga)
      Dim drPag As DataRow = If(drP.Length > 0, drP(0), dtPag.NewRow)
      If drP.Length = 0 Then
         If RiempiSaldi("SELECT r.rt_datdoc AS rx_datdoc, r.rt_alfdoc AS rx_alfdoc, r.rt_numdoc AS rx_numdoc, r.rt_totdoc AS rx_netto, r.rt_7totfat - " &
                        "IFNULL((SELECT SUM(p.rtp_imppag) FROM PAGCOMP p WHERE p.codditt = r.codditt AND p.rtp_progr = r.rt_progr AND NOT " &
                        "(date(p.rtp_datreg) = date(@p2) AND p.rtp_numreg = @p3)), 0) AS rx_residuo, r.rt_datreg AS rx_datreg, r.rt_numreg AS rx_numreg, " &
                        "r.rt_rigareg AS rx_rigareg, r.rt_progr FROM RITENUT r WHERE r.codditt = @p0 AND r.rt_conto = @p1 AND r.rt_avvparc = @p4 " &
                        "ORDER BY r.rt_datreg, r.rt_progr", strDitta, nConto, NTSCDate(strDatregOrig), lNumeroReg, If(nTipmovr = 5, "S", "N")) = 0 Then
            oApp.MsgBoxInfo("Non ci sono " & If(nTipmovr = 5, "notule", "fatture") & " con ritenuta da pagare per il conto " & nConto)
            Return
         End If
         Dim s() As String = ThrowRemoteEvent(If(nTipmovr = 5, "VISSELRIT:", "VISSERITF:"), Math.Abs(dImporto) & "|" & nConto & "|" & strDescConto &
                                              If(nTipmovr = 5, "", "|" & (strDarave = "A").ToString)).Split("|"c)
         If s.Length < 4 Then Return
         drPag!rtp_rigareg = nRiga
         drPag!rtp_progr = NTSCInt(s(3))
         dtPag.Rows.Add(drPag)
      End If
      Dim dtRit As DataTable = Nothing
      RitenuteLegRitenutaRkAll(NTSCInt(drPag!rtp_progr), dtRit)
      If dtRit.Rows.Count = 0 Then Return
      Dim drRit As DataRow = dtRit.Rows(0)
      Dim dQuota As Decimal = If(NTSCDec(drRit!rt_7totfat) = 0, 1D, Math.Min(1D, Math.Abs(dImporto) / NTSCDec(drRit!rt_7totfat)))
      drPag!rtp_datpag = NTSCDate(strDatreg) : drPag!rtp_7annoc = NTSCDate(strDatreg).Year
      drPag!rtp_imppag = Math.Abs(dImporto)
      drPag!rtp_impritenut = ArrDblEcc(NTSCDec(drRit!rt_ritenut) * dQuota, oApp.NDecImporti)
      drPag!rtp_prritendit = ArrDblEcc(NTSCDec(drRit!rt_prritenutdit) * dQuota, oApp.NDecImporti)
      drPag!rtp_prritenper = ArrDblEcc(NTSCDec(drRit!rt_prritenutper) * dQuota, oApp.NDecImporti)
      Mostra("VISRITPAG:", nRiga & "|" & strDescConto)
   End Sub

   ''' <summary>Code of the payee linked to the account (0 when there is none or without the payees module, extended module 512).</summary>
   Public Function GetCodPercipiente(ByVal strDitta As String, ByVal nConto As Integer, ByVal bModExt512 As Boolean) As Integer
      Dim dr As DataRow = If(bModExt512, Percipiente(strDitta, nConto), Nothing)
      Return If(dr Is Nothing, 0, NTSCInt(dr!ap_codperc))
   End Function

   Private Function Percipiente(ByVal strDitta As String, ByVal nConto As Integer) As DataRow
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM ANAPERC WHERE codditt = @p0 AND ap_conto = @p1 ORDER BY ap_codperc LIMIT 1", strDitta, nConto)
      Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
   End Function

   Private Function ProssimoProgressivo() As Integer
      Dim n As Integer = NTSCInt(oApp.DbScalar("SELECT MAX(rt_progr) FROM RITENUT WHERE codditt = @p0", strDitta))
      For Each dr As DataRow In dsPrin.Tables("RITENUT").Select()
         n = Math.Max(n, NTSCInt(dr!rt_progr))
      Next
      Return n + 1
   End Function

   ''' <summary>Taxable amounts of the VAT rows at rate 0 (advance expenses, not subject to withholding).</summary>
   Private Function ImponibileNonSoggetto() As Decimal
      Return RigheIva().Where(Function(r) NTSCDec(r!mi_aliqiva) = 0).Sum(Function(r) NTSCDec(r!mi_imponib))
   End Function

   ''' <summary>The withholding causale nCod of a RITENUT row: its description and, when it exists, its type, tributo code and percentages.</summary>
   Private Sub ImpostaCausaleRitenuta(ByVal dr As DataRow, ByVal nCod As Integer)
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABCAUS WHERE codditt = @p0 AND tb_codtpco = @p1", strDitta, nCod)
      dr!xx_codtpco = If(dt.Rows.Count = 0, "", NTSCStr(dt.Rows(0)!tb_destpco))
      If dt.Rows.Count = 0 Then Return
      With dt.Rows(0)
         dr!rt_7tipo = NTSCInt(!tb_7tipo) : dr!rt_percomp = NTSCDec(!tb_percomp) : dr!rt_perrite = NTSCDec(!tb_perrite)
         dr!rt_prpercomp = NTSCDec(!tb_prpercomp) : dr!rt_prperritedit = NTSCDec(!tb_prperritedit) : dr!rt_prperriteper = NTSCDec(!tb_prperriteper)
         dr!rt_7cdtri = NTSCStr(!tb_7cdtri) : dr!xx_7cdtri = DescrTributo(NTSCStr(!tb_7cdtri))
      End With
   End Sub

   Private Function DescrTributo(ByVal strCod As String) As String
      Return NTSCStr(oApp.DbScalar("SELECT tb_desctri FROM TABCTRI WHERE codditt = @p0 AND tb_codctri = @p1", strDitta, strCod))
   End Function

   ''' <summary>
   ''' Amounts of a RITENUT row from its invoice total and rates ("Ricalcola totali", nMode 0): fee = total - VAT -
   ''' non-subject - professional fund; net taxable = fee less the shares not subject by convention or of commissions,
   ''' at the taxable percentage; withholding on it; contributions on the fee share of their base, company's and
   ''' payee's part; total to pay = total - withholding - other contributions - payee's contributions.
   ''' </summary>
   Public Sub RitenuteCalcolaTotali(ByVal dr As DataRow, ByVal nMode As Integer)
      Dim n As Integer = oApp.NDecImporti
      Dim d As Func(Of String, Decimal) = Function(c) NTSCDec(dr(c))
      Dim dCompens As Decimal = d("rt_7totfat") - d("rt_iva") - d("rt_nonsogg") - d("rt_nonsoggiva")
      Dim dNetto As Decimal = ArrDblEcc((dCompens - d("rt_7noncon") - d("rt_7quopro")) * d("rt_percomp") / 100, n)
      Dim dBasePrev As Decimal = ArrDblEcc(dCompens * d("rt_prpercomp") / 100, n)
      dr!rt_compens = dCompens : dr!xx_nettoimp = dNetto
      dr!rt_ritenut = ArrDblEcc(dNetto * d("rt_perrite") / 100, n)
      dr!rt_prritenutdit = ArrDblEcc(dBasePrev * d("rt_prperritedit") / 100, n)
      dr!rt_prritenutper = ArrDblEcc(dBasePrev * d("rt_prperriteper") / 100, n)
      dr!rt_totdoc = d("rt_7totfat") - d("rt_ritenut") - d("rt_altriprev") - d("rt_prritenutper")
      ConfermaModifica(dr)
   End Sub

   ''' <summary>A row of a dialog being edited is committed, so that its fields show what the entity computed.</summary>
   Private Shared Sub ConfermaModifica(ByVal dr As DataRow)
      If dr.HasVersion(DataRowVersion.Proposed) AndAlso dr.RowState <> DataRowState.Detached Then dr.EndEdit()
   End Sub

   ''' <summary>The withholding of progressive lProgr (rt_* with descriptions and net taxable): of this registration, or stored.</summary>
   Public Sub RitenuteLegRitenutaRkAll(ByVal lProgr As Integer, ByRef dt As DataTable)
      Dim drMem() As DataRow = dsPrin.Tables("RITENUT").Select("rt_progr = " & lProgr)
      If drMem.Length = 0 Then
         dt = oApp.DbQuery(SQL_RITENUT & "r.rt_progr = @p2", strDitta, oApp.NDecImporti, lProgr)
      Else
         dt = dsPrin.Tables("RITENUT").Clone
         dt.ImportRow(drMem(0))
      End If
   End Sub

   Public Function RitenuteGetMgsboxPagamentiAssociati(ByVal lProgr As Integer) As String
      Return Elenco("Pagamenti collegati alla ritenuta n. " & lProgr & ":", "Nessun pagamento collegato alla ritenuta n. " & lProgr,
                    oApp.DbQuery("SELECT rtp_datreg AS d, rtp_numreg AS n, rtp_imppag AS i, rtp_impritenut AS r FROM PAGCOMP WHERE codditt = @p0 AND rtp_progr = @p1 " &
                                 "ORDER BY rtp_datreg, rtp_numreg", strDitta, lProgr))
   End Function

   ''' <summary>Checks of FRMCGPEFT before it closes: the withholding of an invoice (unless locked) must have an existing causale and tributo and add up; a payment cannot withhold more than it pays.</summary>
   Public Function frmPeftTestPreUnload(ByVal dr As DataRow) As Boolean
      Dim d As Func(Of String, Decimal) = Function(c) NTSCDec(dr(c))
      If dr.Table.TableName = "PAGCOMP" Then
         Return d("rtp_impritenut") <= d("rtp_imppag") OrElse Errore("La ritenuta pagata non può superare l'importo pagato")
      End If
      If NTSCStr(dr!rt_ricfatt) = "S" Then Return True
      If oApp.DbScalar("SELECT tb_codtpco FROM TABCAUS WHERE codditt = @p0 AND tb_codtpco = @p1", strDitta, NTSCInt(dr!rt_codtpco)) Is Nothing Then
         Return Errore("Indicare una causale ritenuta esistente")
      End If
      If NTSCStr(dr!rt_7cdtri).Trim <> "" AndAlso DescrTributo(NTSCStr(dr!rt_7cdtri).Trim) = "" Then Return Errore("Codice tributo " & NTSCStr(dr!rt_7cdtri) & " inesistente")
      Dim dSomma As Decimal = d("rt_compens") + d("rt_iva") + d("rt_nonsogg") + d("rt_nonsoggiva")
      If dSomma <> d("rt_7totfat") Then
         Return Errore("Compenso, IVA, non soggetti e cassa (" & dSomma.ToString("#,##0.00") & ") non corrispondono al totale fattura (" &
                       d("rt_7totfat").ToString("#,##0.00") & "): usare Ricalcola totali")
      End If
      Return d("rt_ritenut") <= d("xx_nettoimp") OrElse Errore("La ritenuta non può superare il netto imponibile")
   End Function

   ''' <summary>FRMCGPEFT works on its copy of the rows: the entity follows its edits (descriptions and causale defaults).</summary>
   Public Sub SetDataTableRITENUT(ByVal strDitta As String, ByVal bIsFattura As Boolean, ByVal dt As DataTable)
      AddHandler dt.ColumnChanging, AddressOf Locale_ColumnChanging
      AddHandler dt.ColumnChanged, AddressOf Locale_ColumnChanged
   End Sub
#End Region

#Region "Professionisti"
   ''' <summary>
   ''' Invoice of a professional company on leaving the VAT grid: its PRFATT row (total, VAT, advance expenses =
   ''' taxable amounts at rate 0, fee and withholding), then the form shows it (VISPROFFT with the kind: 1 issued
   ''' invoice, 2 credit note to a customer, 3 received invoice, 4 credit note from a supplier). The dialog opens
   ''' only for a new row or changed totals.
   ''' </summary>
   Public Sub ProfessFatture(ByVal dr As DataRow)
      If Not bProfessionista Or Not bRegistrazIva Or lContoCF = 0 Or dTotDoc = 0 Then Return
      Dim strTipork As String = ""
      Dim bNota As Boolean = strSegnoContoCf <> If(strTregiva1 = "V", "D", "A")
      If strTregiva1 = "V" Then strTipork = If(bNota, "2", "1")
      If strTregiva1 = "A" Then strTipork = If(bNota, "4", "3")
      If strTipork = "" Then Return
      Dim dt As DataTable = dsPrin.Tables("PRFATT")
      Dim drR() As DataRow = dt.Select("rx_rigareg = 1")
      Dim drF As DataRow = If(drR.Length > 0, drR(0), dt.NewRow)
      If drR.Length > 0 Then
         If NTSCInt(drF!rx_conto) = lContoCF AndAlso NTSCDec(drF!rx_totdoc) = Math.Abs(dTotDoc) AndAlso NTSCDec(drF!rx_iva) = dTotIva Then Return
      Else
         drF!rx_rigareg = 1
         dt.Rows.Add(drF)
      End If
      drF!rx_conto = lContoCF : drF!rx_datdoc = DataONull(strDatdoc) : drF!rx_alfdoc = strAlfDoc : drF!rx_numdoc = lNumdoc
      drF!rx_7annoc = NTSCDate(If(strDatdoc.Trim = "", strDatreg, strDatdoc)).Year
      drF!rx_totdoc = Math.Abs(dTotDoc) : drF!rx_iva = dTotIva : drF!rx_nonsogg = ImponibileNonSoggetto()
      CalcolaProfess(drF, True)
      Mostra("VISPROFFT:", strTipork)
   End Sub

   ''' <summary>
   ''' Collection or payment of a professional company (chronological register movement 1-6) on row nRiga: 1-4
   ''' settle an invoice chosen among the open ones of the account (SALDI, VISSELPRO; 2 and 4 are credit notes),
   ''' whose values the PRINCPAG row takes, with the amount, the cash/bank account of the other side and the
   ''' shares of cash/bank and of third-party expenses; then the form shows it (VISPROFPG).
   ''' </summary>
   Public Sub ProfessIncpag(ByVal nConto As Integer, ByVal strDescConto As String, ByVal strMovcron As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                            ByVal strDarave As String, ByVal bDaCella As Boolean, ByVal dr As DataRow)
      Dim nMov As Integer = NTSCInt(strMovcron)
      If Not bProfessionista Or nMov < 1 Or nMov > 6 Or nConto = 0 Or dImporto = 0 Then Return
      Dim dt As DataTable = dsPrin.Tables("PRINCPAG")
      Dim drP() As DataRow = dt.Select("rxp_rigareg = " & nRiga)
      Dim drPag As DataRow = If(drP.Length > 0, drP(0), dt.NewRow)
      Dim n As Integer = oApp.NDecImporti
      If drP.Length = 0 Then
         If nMov <= 4 AndAlso RiempiSaldi("SELECT f.rx_datdoc, f.rx_alfdoc, f.rx_numdoc, f.rx_netto, f.rx_totdoc - IFNULL((SELECT SUM(p.rxp_totincpag) FROM PRINCPAG p " &
               "WHERE p.codditt = f.codditt AND date(p.rxp_datregr) = date(f.rx_datreg) AND p.rxp_numregr = f.rx_numreg AND NOT (date(p.rxp_datreg) = date(@p2) " &
               "AND p.rxp_numreg = @p3)), 0) AS rx_residuo, f.rx_datreg, f.rx_numreg, f.rx_rigareg FROM PRFATT f WHERE f.codditt = @p0 AND f.rx_conto = @p1 " &
               "ORDER BY f.rx_datreg, f.rx_numreg", strDitta, nConto, NTSCDate(strDatregOrig), lNumeroReg) > 0 Then
            Dim s() As String = ThrowRemoteEvent("VISSELPRO:", Math.Abs(dImporto) & "|" & nConto & "|" & strDescConto & "|" & (nMov = 2 Or nMov = 4).ToString).Split("|"c)
            If s.Length < 3 Then Return
            Dim dtF As DataTable = oApp.DbQuery("SELECT f.*, " & SQL_XXFATT & " FROM PRFATT f" & SQL_RTAC & " WHERE f.codditt = @p0 AND date(f.rx_datreg) = date(@p2) " &
                                                "AND f.rx_numreg = @p3 AND f.rx_rigareg = @p4", strDitta, n, NTSCDate(s(0)), NTSCInt(s(1)), NTSCInt(s(2)))
            If dtF.Rows.Count = 0 Then Return
            CopiaRiga(dtF.Rows(0), drPag)
            With dtF.Rows(0)
               drPag!rxp_datdoc = If(IsDBNull(!rx_datdoc), DBNull.Value, CObj(NTSCDate(!rx_datdoc))) : drPag!rxp_alfdoc = SerieOSpazio(!rx_alfdoc)
               drPag!rxp_numdoc = NTSCInt(!rx_numdoc) : drPag!rxp_perrite = NTSCDec(!rx_perrite) : drPag!rxp_percomp = NTSCDec(!rx_percomp)
               drPag!rxp_numregr = NTSCInt(!rx_numreg) : drPag!rxp_datregr = NTSCDate(!rx_datreg)
            End With
         End If
         drPag!rxp_rigareg = nRiga
         dt.Rows.Add(drPag)
      End If
      Dim dImp As Decimal = Math.Abs(dImporto), dTot As Decimal = NTSCDec(drPag!xx_totdoc)
      drPag!rxp_conto = nConto : drPag!rxp_7annoc = NTSCDate(strDatreg).Year : drPag!rxp_totincpag = dImp
      drPag!rxp_impcasban = If(dTot = 0, dImp, ArrDblEcc(dImp * NTSCDec(drPag!xx_netto) / dTot, n))
      drPag!rxp_impcterzi = If(dTot = 0, 0D, ArrDblEcc(dImp * NTSCDec(drPag!xx_nonsogg) / dTot, n))
      Dim drCb() As DataRow = dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_conto <> 0 AND pn_conto <> " & nConto & " AND pn_darave <> " & CStrSQL(strDarave), "pn_riga")
      If NTSCInt(drPag!rxp_concasban) = 0 And drCb.Length > 0 Then
         drPag!rxp_concasban = NTSCInt(drCb(0)!pn_conto)
         drPag!rxp_desconcb = Strings.Left(DescrConto(NTSCInt(drCb(0)!pn_conto)), 30)
      End If
      Mostra("VISPROFPG:", nMov & "|" & strDescConto & "|" & nRiga)
   End Sub

   ''' <summary>Amounts of a PRFATT row: fee = total - VAT - advance expenses (bDaTotali), taxable share and withholding at its rates, net = total - withholding.</summary>
   Private Sub CalcolaProfess(ByVal dr As DataRow, ByVal bDaTotali As Boolean)
      Dim n As Integer = oApp.NDecImporti
      If bDaTotali Then dr!rx_compens = NTSCDec(dr!rx_totdoc) - NTSCDec(dr!rx_iva) - NTSCDec(dr!rx_nonsogg)
      dr!xx_imponrit = ArrDblEcc(NTSCDec(dr!rx_compens) * NTSCDec(dr!rx_percomp) / 100, n)
      dr!rx_ritenut = ArrDblEcc(NTSCDec(dr!xx_imponrit) * NTSCDec(dr!rx_perrite) / 100, n)
      dr!rx_netto = NTSCDec(dr!rx_totdoc) - NTSCDec(dr!rx_ritenut)
   End Sub

   Public Function ProfessGetMgsboxIncassiAssociati(ByVal nRiga As Integer) As String
      Return Elenco("Incassi/pagamenti collegati alla fattura:", "Nessun incasso/pagamento collegato alla fattura",
                    oApp.DbQuery("SELECT rxp_datreg AS d, rxp_numreg AS n, rxp_totincpag AS i FROM PRINCPAG WHERE codditt = @p0 AND date(rxp_datregr) = date(@p1) " &
                                 "AND rxp_numregr = @p2 ORDER BY rxp_datreg, rxp_numreg", strDitta, NTSCDate(strDatregOrig), lNumeroReg))
   End Function

   ''' <summary>
   ''' Checks of FRMCGPRFT before it closes. Closing without confirming puts the rows back into dsPrin as they were
   ''' when it opened; confirming needs the subjection type on documents issued, a withholding within the fee, and on
   ''' a collection/payment an existing cash/bank account and amounts within the amount collected/paid.
   ''' </summary>
   Public Function frmPrftTestPreUnload(ByVal bConferma As Boolean, ByVal strTipork As String, ByVal dr As DataRow) As Boolean
      Dim dt As DataTable = dr.Table
      Dim d As Func(Of String, Decimal) = Function(c) NTSCDec(dr(c))
      If Not bConferma Then
         For Each drLoc As DataRow In dt.Rows
            Dim v As DataRowVersion = If(drLoc.HasVersion(DataRowVersion.Original), DataRowVersion.Original, DataRowVersion.Default)
            dsPrin.Tables(dt.TableName).Rows.Add(dt.Columns.Cast(Of DataColumn).Select(Function(c) drLoc(c, v)).ToArray)
         Next
         Return True
      End If
      If dt.TableName = "PRFATT" Then
         If (strTipork = "1" Or strTipork = "2") AndAlso oApp.DbScalar("SELECT tb_codrtac FROM TABRTAC WHERE codditt = @p0 AND tb_codrtac = @p1", strDitta, NTSCInt(dr!rx_codrtac)) Is Nothing Then
            Return Errore("Indicare il tipo assoggettamento")
         End If
         Return d("rx_ritenut") <= d("rx_compens") OrElse Errore("La ritenuta non può superare il compenso")
      End If
      If d("rxp_impcasban") > d("rxp_totincpag") Then Return Errore("L'importo cassa/banca non può superare l'importo incassato/pagato")
      If d("rxp_impcterzi") > d("rxp_impcasban") Then Return Errore("L'importo c/o terzi non può superare l'importo cassa/banca")
      Return d("rxp_impcasban") = 0 OrElse LeggiConto(NTSCInt(dr!rxp_concasban)) IsNot Nothing OrElse Errore("Indicare un conto cassa/banca esistente")
   End Function

   ''' <summary>FRMCGPRFT works on its copy of the rows: the entity follows its edits (subjection type, recomputed amounts, cash/bank description).</summary>
   Public Sub SetDataTablePROFESS(ByVal strDitta As String, ByVal bIsFattura As Boolean, ByVal dt As DataTable)
      SetDataTableRITENUT(strDitta, bIsFattura, dt)
   End Sub
#End Region

#Region "Righe dei dialoghi, caricamento e salvataggio"
   ' A bound field writes its value also when it was not changed: only a real change is followed.
   Private Sub Locale_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If Not bInCalcoloRit Then strColCambiata = If(NTSCStr(e.ProposedValue) <> NTSCStr(e.Row(e.Column)), e.Column.ColumnName, "")
   End Sub

   Private Sub Locale_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      If bInCalcoloRit Or e.Column.ColumnName <> strColCambiata Then Return
      Dim dr As DataRow = e.Row
      bInCalcoloRit = True
      Try
         Select Case e.Column.ColumnName
            Case "rt_codtpco"
               ImpostaCausaleRitenuta(dr, NTSCInt(dr!rt_codtpco))
               RitenuteCalcolaTotali(dr, 0)
            Case "rt_7cdtri" : dr!xx_7cdtri = DescrTributo(NTSCStr(dr!rt_7cdtri).Trim)
            Case "rx_codrtac"
               Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABRTAC WHERE codditt = @p0 AND tb_codrtac = @p1", strDitta, NTSCInt(dr!rx_codrtac))
               dr!xx_codrtac = If(dt.Rows.Count = 0, "", NTSCStr(dt.Rows(0)!tb_desrtac))
               If dt.Rows.Count > 0 Then dr!rx_perrite = NTSCDec(dt.Rows(0)!tb_perrite) : dr!rx_percomp = NTSCDec(dt.Rows(0)!tb_percomp)
               CalcolaProfess(dr, False)
            Case "rx_nonsogg" : CalcolaProfess(dr, True)
            Case "rx_compens", "rx_perrite", "rx_percomp" : CalcolaProfess(dr, False)
            Case "rx_ritenut" : dr!rx_netto = NTSCDec(dr!rx_totdoc) - NTSCDec(dr!rx_ritenut)
            Case "rxp_concasban" : dr!rxp_desconcb = Strings.Left(DescrConto(NTSCInt(dr!rxp_concasban)), 30)
         End Select
      Finally
         bInCalcoloRit = False
      End Try
      ConfermaModifica(dr)
   End Sub

   ''' <summary>Fills SALDI (the list of FRMCGHPRF) with the rows of strSql (columns named as SALDI's) that still have a residual; their number.</summary>
   Private Function RiempiSaldi(ByVal strSql As String, ByVal ParamArray oPar() As Object) As Integer
      Dim dt As DataTable = dsPrin.Tables("SALDI")
      dt.Clear()
      For Each drDb As DataRow In oApp.DbQuery(strSql, oPar).Rows
         If NTSCDec(drDb!rx_residuo) <= 0 Then Continue For
         Dim dr As DataRow = dt.NewRow
         CopiaRiga(drDb, dr)
         dt.Rows.Add(dr)
      Next
      Return dt.Rows.Count
   End Function

   ''' <summary>Asks the form for a dialog on the rows of this registration (their keys follow its date and number).</summary>
   Private Function Mostra(ByVal strEvento As String, ByVal strMessaggio As String) As String
      For Each s As String In strTabRit
         Dim p() As String = s.Split("|"c)
         For Each dr As DataRow In dsPrin.Tables(p(0)).Select()
            dr(p(1) & "_datreg") = NTSCDate(strDatreg) : dr(p(1) & "_numreg") = lNumeroReg
         Next
      Next
      PrinIsChanged = True
      Return ThrowRemoteEvent(strEvento, strMessaggio)
   End Function

   ''' <summary>Registrations (columns d date, n number, i amount, r withholding if present) under a title, or strVuoto.</summary>
   Private Shared Function Elenco(ByVal strTitolo As String, ByVal strVuoto As String, ByVal dt As DataTable) As String
      If dt.Rows.Count = 0 Then Return strVuoto
      Dim sb As New Text.StringBuilder(strTitolo)
      For Each dr As DataRow In dt.Rows
         sb.AppendLine().Append("Reg. n. " & NTSCInt(dr!n) & " del " & NTSCDate(dr!d).ToShortDateString & ": importo " & NTSCDec(dr!i).ToString("#,##0.00"))
         If dt.Columns.Contains("r") Then sb.Append(", ritenuta " & NTSCDec(dr!r).ToString("#,##0.00"))
      Next
      Return sb.ToString
   End Function

   Private Sub ApriRitenute(ByVal dtDat As Date, ByVal nNumreg As Integer)
      For Each s As String In {"RITENUT|" & SQL_RITENUT & "date(r.rt_datreg) = date(@p2) AND r.rt_numreg = @p3",
                               "PAGCOMP|SELECT * FROM PAGCOMP WHERE codditt = @p0 AND date(rtp_datreg) = date(@p2) AND rtp_numreg = @p3",
                               "PRFATT|SELECT f.*, a.tb_desrtac AS xx_codrtac, ROUND(f.rx_compens * f.rx_percomp / 100, @p1) AS xx_imponrit FROM PRFATT f" & SQL_RTAC &
                                  " WHERE f.codditt = @p0 AND date(f.rx_datreg) = date(@p2) AND f.rx_numreg = @p3",
                               "PRINCPAG|SELECT p.*, " & SQL_XXFATT & " FROM PRINCPAG p LEFT JOIN PRFATT f ON f.codditt = p.codditt AND date(f.rx_datreg) = date(p.rxp_datregr) " &
                                  "AND f.rx_numreg = p.rxp_numregr AND f.rx_rigareg = 1" & SQL_RTAC & " WHERE p.codditt = @p0 AND date(p.rxp_datreg) = date(@p2) AND p.rxp_numreg = @p3"}
         Dim n As Integer = s.IndexOf("|"c)
         Dim dt As DataTable = dsPrin.Tables(s.Substring(0, n))
         For Each drDb As DataRow In oApp.DbQuery(s.Substring(n + 1), strDitta, oApp.NDecImporti, dtDat, nNumreg).Rows
            Dim dr As DataRow = dt.NewRow
            CopiaRiga(drDb, dr)
            dt.Rows.Add(dr)
         Next
      Next
   End Sub

   ''' <summary>A withholding already paid, or an invoice already collected, in other registrations cannot be removed.</summary>
   Private Sub TestPresalvaRitenute(ByVal strTipoAgg As String, ByRef bOk As Boolean)
      If strTipoAgg = "N" Then Return
      Dim dtOrig As Date = NTSCDate(strDatregOrig)
      For Each drDb As DataRow In oApp.DbQuery("SELECT DISTINCT r.rt_progr FROM RITENUT r JOIN PAGCOMP p ON p.codditt = r.codditt AND p.rtp_progr = r.rt_progr " &
                                               "WHERE r.codditt = @p0 AND date(r.rt_datreg) = date(@p1) AND r.rt_numreg = @p2 AND NOT (date(p.rtp_datreg) = date(@p1) " &
                                               "AND p.rtp_numreg = @p2)", strDitta, dtOrig, lNumeroReg).Rows
         If strTipoAgg = "D" OrElse dsPrin.Tables("RITENUT").Select("rt_progr = " & NTSCInt(drDb!rt_progr)).Length = 0 Then
            bOk = Errore("La ritenuta n. " & NTSCInt(drDb!rt_progr) & " ha dei pagamenti registrati: cancellare prima i pagamenti")
            Return
         End If
      Next
      If (strTipoAgg = "D" OrElse dsPrin.Tables("PRFATT").Select("rx_rigareg = 1").Length = 0) AndAlso
         oApp.DbScalar("SELECT rxp_numreg FROM PRINCPAG WHERE codditt = @p0 AND date(rxp_datregr) = date(@p1) AND rxp_numregr = @p2 LIMIT 1", strDitta, dtOrig, lNumeroReg) IsNot Nothing Then
         bOk = Errore("La fattura ha degli incassi/pagamenti registrati: cancellare prima gli incassi/pagamenti")
      End If
   End Sub

   ''' <summary>Writes the rows of the area with the registration (payments and collections follow the number their row is saved with); "D" removes them.</summary>
   Private Sub SalvaRitenute(ByVal strTipoAgg As String, ByVal dtOrig As Date)
      Dim dtDat As Date = NTSCDate(strDatreg)
      Dim oRighe As New Dictionary(Of Integer, Integer)
      Dim nSalvata As Integer = If(strTipoAgg = "D", 0, CostruisciRighe(True).Rows.Count)
      For Each dr As DataRow In RigheReali()
         If SenzaImporti(dr) Then Continue For
         nSalvata += 1
         oRighe(NTSCInt(dr!pn_riga)) = nSalvata
      Next
      For Each s As String In strTabRit
         Dim p() As String = s.Split("|"c)
         oApp.DbExec("DELETE FROM " & p(0) & " WHERE codditt = @p0 AND date(" & p(1) & "_datreg) = date(@p1) AND " & p(1) & "_numreg = @p2", strDitta, dtOrig, lNumeroReg)
         If strTipoAgg = "D" Then Continue For
         For Each dr As DataRow In dsPrin.Tables(p(0)).Select()
            Dim nRiga As Integer = NTSCInt(dr(p(1) & "_rigareg"))
            If p(1).EndsWith("p") AndAlso oRighe.ContainsKey(nRiga) Then nRiga = oRighe(nRiga)
            Inserisci(p(0), p(1) & "_", dr, New Dictionary(Of String, Object) From {
                      {"codditt", strDitta}, {p(1) & "_datreg", dtDat}, {p(1) & "_numreg", lNumeroReg}, {p(1) & "_rigareg", nRiga}})
         Next
      Next
      If strTipoAgg = "U" AndAlso dtDat <> dtOrig Then
         oApp.DbExec("UPDATE PRINCPAG SET rxp_datregr = @p1 WHERE codditt = @p0 AND date(rxp_datregr) = date(@p2) AND rxp_numregr = @p3", strDitta, dtDat, dtOrig, lNumeroReg)
      End If
   End Sub
#End Region
#End Region

End Class
