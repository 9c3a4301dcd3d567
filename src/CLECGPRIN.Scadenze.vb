''' <summary>
''' Due dates (SCADEN) of the open items: loaded with the registration and written with it, computed through the form
''' (CALC_SCAD), selected for payments and collections (also from a bill batch and from BancoPosta, MAV and PVR files)
''' and settled by the rows of the payment; import of a PVR slip.
''' </summary>
Partial Public Class CLECGPRIN

#Region "Scadenze e PVR (passo 5)"
   Public strScadenCF As String = "N"
   Public LogError As Boolean
   Public LogFileName As String = ""
   Public strIdPVR As String = ""

   ' Open items whose due dates dsPrin.SCADEN holds (they replace the stored ones on saving); emptied with the table.
   Private ReadOnly hsPartite As New HashSet(Of String)
   Private dtScadenAgganciata As DataTable
   Private bInCalcScad As Boolean

   Private Shared Function ChiavePartita(ByVal nConto As Integer, ByVal nAnnpar As Integer, ByVal strAlfpar As String, ByVal nNumpar As Integer) As String
      Return nConto & "|" & nAnnpar & "|" & SerieOSpazio(strAlfpar) & "|" & nNumpar
   End Function

   ''' <summary>The open-item key of a row of PRINOT (strPrefisso "pn_") or SCADEN ("sc_").</summary>
   Private Shared Function Chiave(ByVal dr As DataRow, ByVal strPrefisso As String) As String
      Return ChiavePartita(NTSCInt(dr(strPrefisso & "conto")), NTSCInt(dr(strPrefisso & "annpar")), NTSCStr(dr(strPrefisso & "alfpar")), NTSCInt(dr(strPrefisso & "numpar")))
   End Function

   ''' <summary>DataTable.Select filter of the due dates of an open item (strChiave from ChiavePartita).</summary>
   Private Shared Function FiltroPartita(ByVal strChiave As String) As String
      Dim k() As String = strChiave.Split("|"c)
      Return "sc_conto = " & k(0) & " AND sc_annpar = " & k(1) & " AND sc_alfpar = " & CStrSQL(k(2)) & " AND sc_numpar = " & k(3)
   End Function

   ''' <summary>SQL condition on an open item (parameters @p0 company, @p1..@p4 of the key) over the columns of strPrefisso.</summary>
   Private Function SqlPartita(ByVal strPrefisso As String, ByVal strChiave As String, ByRef oPar() As Object) As String
      Dim k() As String = strChiave.Split("|"c)
      oPar = New Object() {strDitta, NTSCInt(k(0)), NTSCInt(k(1)), k(2), NTSCInt(k(3))}
      Return String.Format("codditt = @p0 AND {0}conto = @p1 AND {0}annpar = @p2 AND {0}alfpar = @p3 AND {0}numpar = @p4", strPrefisso)
   End Function

   ''' <summary>Balance (debit - credit) of an open item over the stored registrations.</summary>
   Private Function SaldoPartita(ByVal strChiave As String) As Decimal
      Dim oPar() As Object = Nothing
      Dim strWhere As String = SqlPartita("pn_", strChiave, oPar)
      Return NTSCDec(oApp.DbScalar("SELECT ROUND(SUM(pn_dare - pn_avere), 2) FROM PRINOT WHERE " & strWhere, oPar))
   End Function

   ''' <summary>Loads into dsPrin.SCADEN the stored due dates of an open item, once a registration (later edits stay).</summary>
   Public Sub AggiungiScad(ByVal nConto As Integer, ByVal nAnnpar As Integer, ByVal strAlfpar As String, ByVal nNumpar As Integer)
      Dim dt As DataTable = dsPrin.Tables("SCADEN")
      If dtScadenAgganciata IsNot dt Then
         AddHandler dt.TableCleared, Sub() hsPartite.Clear()
         dtScadenAgganciata = dt
      End If
      Dim strChiave As String = ChiavePartita(nConto, nAnnpar, strAlfpar, nNumpar)
      If nConto = 0 OrElse Not hsPartite.Add(strChiave) Then Return
      Dim oPar() As Object = Nothing
      Dim strWhere As String = SqlPartita("sc_", strChiave, oPar)
      For Each drDb As DataRow In oApp.DbQuery("SELECT * FROM SCADEN WHERE " & strWhere & " ORDER BY sc_numrata", oPar).Rows
         Dim dr As DataRow = dt.NewRow
         CopiaRiga(drDb, dr)
         dt.Rows.Add(dr)
      Next
   End Sub

   ''' <summary>The due dates of the open items the registration moves and of those it settled.</summary>
   Private Sub ApriScadenze(ByVal dtDat As Date, ByVal nNumreg As Integer)
      For Each dr As DataRow In dsPrin.Tables("PRINOT").Select("pn_scadenz = 'S'")
         AggiungiScad(NTSCInt(dr!pn_conto), NTSCInt(dr!pn_annpar), NTSCStr(dr!pn_alfpar), NTSCInt(dr!pn_numpar))
      Next
      For Each dr As DataRow In oApp.DbQuery("SELECT DISTINCT sc_conto, sc_annpar, sc_alfpar, sc_numpar FROM SCADEN WHERE codditt = @p0 AND sc_rgsaldato = @p1 " &
                                             "AND date(sc_dtsaldato) = date(@p2)", strDitta, nNumreg, dtDat).Rows
         AggiungiScad(NTSCInt(dr!sc_conto), NTSCInt(dr!sc_annpar), NTSCStr(dr!sc_alfpar), NTSCInt(dr!sc_numpar))
      Next
   End Sub

   ''' <summary>
   ''' A VAT document of an account with due dates and a payment term, saved without due dates: the form computes them
   ''' (CALC_SCAD), once: when it has saved the registration meanwhile, this save stops.
   ''' </summary>
   Private Sub TestPresalvaScadenze(ByVal strTipoAgg As String, ByRef bOk As Boolean)
      If strTipoAgg = "D" Or Not bRegistrazIva Or strScadenCF <> "S" Or lContoCF = 0 Or dTotDoc = 0 Then Return
      Dim strTipmov As String = NTSCStr(dttTabcauc.Rows(0)!tb_tipmov).Trim
      If strTipmov = "Z" Or strTipmov = "R" Then Return
      If NTSCInt(oApp.DbScalar("SELECT an_codpag FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, lContoCF)) = 0 Then Return
      If dsPrin.Tables("SCADEN").Select(FiltroPartita(ChiavePartita(lContoCF, nAnnpar, strAlfpar, lNumpar))).Length > 0 Then Return
      If bInCalcScad Then Return
      Dim dtReg As DataTable = dttPrinOrig
      bInCalcScad = True
      Try
         ThrowRemoteEvent("CALC_SCAD:")
      Finally
         bInCalcScad = False
      End Try
      If Not (bNew Or bOpen) OrElse dttPrinOrig IsNot dtReg Then bOk = False
   End Sub

   ''' <summary>
   ''' Writes the due dates of the open items in dsPrin.SCADEN in place of the stored ones. A due date this registration
   ''' settled goes back open when the registration is deleted or no longer moves its open item; the due dates of an open
   ''' item that no registration moves any more are dropped.
   ''' </summary>
   Private Sub SalvaScadenze(ByVal strTipoAgg As String, ByVal dtOrig As Date)
      Dim dt As DataTable = dsPrin.Tables("SCADEN")
      Dim oPar() As Object = Nothing
      oApp.DbExec("UPDATE SCADEN SET sc_flsaldato = 'N', sc_dtsaldato = NULL, sc_rgsaldato = 0 WHERE codditt = @p0 AND sc_rgsaldato = @p1 AND date(sc_dtsaldato) = date(@p2)",
                  strDitta, lNumeroReg, dtOrig)
      If strTipoAgg <> "D" Then
         Dim hsMosse As New HashSet(Of String)
         For Each dr As DataRow In CostruisciRighe(False).Rows
            hsMosse.Add(Chiave(dr, "pn_"))
         Next
         For Each dr As DataRow In dt.Select("sc_flsaldato = 'S' AND sc_rgsaldato = " & lNumeroReg)
            If NTSCDate(dr!sc_dtsaldato) <> dtOrig And NTSCDate(dr!sc_dtsaldato) <> NTSCDate(strDatreg) Then Continue For
            If Not hsMosse.Contains(Chiave(dr, "sc_")) Then dr!sc_flsaldato = "N" : dr!sc_dtsaldato = DBNull.Value : dr!sc_rgsaldato = 0
         Next
         For Each dr As DataRow In dt.Select()
            hsPartite.Add(Chiave(dr, "sc_"))
         Next
         For Each strChiave As String In hsPartite
            oApp.DbExec("DELETE FROM SCADEN WHERE " & SqlPartita("sc_", strChiave, oPar), oPar)
         Next
         For Each dr As DataRow In dt.Select()
            Inserisci("SCADEN", "sc_", dr, New Dictionary(Of String, Object) From {{"codditt", strDitta}})
         Next
      End If
      For Each strChiave As String In hsPartite
         Dim strWhere As String = SqlPartita("sc_", strChiave, oPar)
         oApp.DbExec("DELETE FROM SCADEN WHERE " & strWhere & " AND NOT EXISTS (SELECT 1 FROM PRINOT WHERE " & SqlPartita("pn_", strChiave, oPar) & ")", oPar)
      Next
   End Sub

   ''' <summary>
   ''' Phase 1 of the payment/collection from due dates: dsPagam.Tables(strTableIn) gets the open due dates of the row's
   ''' customer/supplier (or of the one picked through VISSELSCA; of every account when none), of the bill batch picked
   ''' in FRMCGSEDI (VISSELDIS, VISSELRIB) or those a BancoPosta, MAV or PVR file pays (VISSELPT_, VISSELMAV,
   ''' VISSELPVR; lines not matched go to the log). With bZoomAcconti, the open items of the header account on the other
   ''' side of the document (advances, credit notes). Due dates to settle have sc_flsaldato 'S'.
   ''' </summary>
   Public Function SelezScadFase1(ByVal dr As DataRow, ByVal bDaDist As Boolean, ByVal bDaPt As Boolean, ByVal bDaMav As Boolean, ByVal bDaPvr As Boolean,
                                  ByRef nEser As Integer, ByRef nProvv As Integer, ByRef nCausale As Integer, ByRef dsPagam As DataSet, ByRef strTableIn As String,
                                  ByRef strMsg As String, ByVal bZoomAcconti As Boolean, ByVal bDaDistRiba As Boolean) As Boolean
      nEser = nEscompCorr
      nCausale = If(dttTabcauc.Rows.Count = 0, 0, NTSCInt(dttTabcauc.Rows(0)!tb_codcauc))
      nProvv = Math.Max(0, Array.IndexOf(New Boolean() {False, bDaDist, bDaDistRiba, bDaPt, bDaMav, bDaPvr}, True))
      strTableIn = "SCADEN"
      strMsg = ""
      LogError = False
      LogFileName = ""
      Dim dt As DataTable, strRisposta As String
      Select Case nProvv
         Case 0
            If bZoomAcconti Then
               dt = PartiteOpposte(lContoCF)
            Else
               Dim nConto As Integer = If(dr Is Nothing OrElse dr.RowState = DataRowState.Deleted, 0, NTSCInt(dr!pn_conto))
               Dim drC As DataRow = LeggiConto(nConto)
               If drC Is Nothing OrElse NTSCStr(drC!an_scadenz) <> "S" Then nConto = 0
               Dim s() As String = NTSCStr(If(nConto = 0, ThrowRemoteEvent("VISSELSCA:"), "")).Split("|"c)
               If s.Length >= 5 Then nConto = NTSCInt(s(0))
               dt = ScadenzeAperte(nConto, False)
               If s.Length >= 5 Then
                  For Each drS As DataRow In dt.Select(FiltroPartita(ChiavePartita(nConto, NTSCInt(s(1)), s(2), NTSCInt(s(3)))) & " AND sc_numrata = " & NTSCInt(s(4)))
                     drS!sc_flsaldato = "S"
                  Next
               End If
            End If
         Case 1, 2
            strRisposta = ThrowRemoteEvent(If(nProvv = 1, "VISSELDIS:", "VISSELRIB:"))
            If strRisposta = "" Then Return False
            dt = ScadenzeAperte(0, True)
            For Each drS As DataRow In dt.Select("NOT (" & strRisposta.Replace("§", " AND ") & ")")
               dt.Rows.Remove(drS)
            Next
            For Each drS As DataRow In dt.Rows
               drS!sc_flsaldato = "S"
            Next
         Case Else
            strRisposta = ThrowRemoteEvent({"VISSELPT_:", "VISSELMAV:", "VISSELPVR:"}(nProvv - 3))
            If strRisposta = "" Then Return False
            dt = LeggiFilePagamenti(strRisposta, nProvv)
      End Select
      If dt.Rows.Count = 0 Then
         strMsg = "Non ci sono scadenze aperte da selezionare" & If(LogError, " (vedere il file di log " & LogFileName & ")", "")
         Return False
      End If
      dt.AcceptChanges()
      If dsPagam Is Nothing Then dsPagam = New DataSet
      If dsPagam.Tables.Contains(strTableIn) Then dsPagam.Tables.Remove(strTableIn)
      dsPagam.Tables.Add(dt)
      Return True
   End Function

   ''' <summary>
   ''' The open due dates (of open items not yet balanced) of an account, 0 = every account, also the settled ones with
   ''' bAncheSaldate; with the account's name, the amount to settle (xx_importo) and its withholding (xx_ritenuta).
   ''' </summary>
   Private Function ScadenzeAperte(ByVal nConto As Integer, ByVal bAncheSaldate As Boolean) As DataTable
      Dim dt As DataTable = oApp.DbQuery("SELECT s.*, a.an_descr1 AS xx_descr FROM SCADEN s JOIN ANAGRA a ON a.codditt = s.codditt AND a.an_conto = s.sc_conto " &
                                         "WHERE s.codditt = @p0 AND (@p1 = 0 OR s.sc_conto = @p1) AND (@p2 = 1 OR s.sc_flsaldato = 'N') AND ROUND((SELECT SUM(p.pn_dare - p.pn_avere) " &
                                         "FROM PRINOT p WHERE p.codditt = s.codditt AND p.pn_conto = s.sc_conto AND p.pn_annpar = s.sc_annpar AND p.pn_alfpar = s.sc_alfpar " &
                                         "AND p.pn_numpar = s.sc_numpar), 2) <> 0 ORDER BY s.sc_datsca, s.sc_conto, s.sc_numrata", strDitta, nConto, If(bAncheSaldate, 1, 0))
      dt.TableName = "SCADEN"
      dt.Columns.Add("xx_importo", GetType(Decimal)).DefaultValue = 0D
      dt.Columns.Add("xx_ritenuta", GetType(Decimal)).DefaultValue = 0D
      For Each dr As DataRow In dt.Rows
         dr!xx_importo = NTSCDec(dr!sc_importo)
         dr!xx_ritenuta = 0D
      Next
      Return dt
   End Function

   ''' <summary>Open items of the account on the other side of the document (advances, credit notes), as due dates without instalment.</summary>
   Private Function PartiteOpposte(ByVal nConto As Integer) As DataTable
      Dim dt As DataTable = ScadenzeAperte(-1, False)
      For Each drP As DataRow In oApp.DbQuery("SELECT pn_annpar, pn_alfpar, pn_numpar, ROUND(SUM(pn_dare - pn_avere), 2) AS saldo, MIN(pn_datreg) AS datreg FROM PRINOT " &
                                              "WHERE codditt = @p0 AND pn_conto = @p1 GROUP BY pn_annpar, pn_alfpar, pn_numpar HAVING ROUND(SUM(pn_dare - pn_avere), 2) <> 0",
                                              strDitta, nConto).Rows
         Dim dSaldo As Decimal = NTSCDec(drP!saldo)
         If (dSaldo > 0) = (strSegnoContoCf = "D") Then Continue For
         Dim dr As DataRow = dt.NewRow
         dr!sc_conto = nConto : dr!sc_annpar = drP!pn_annpar : dr!sc_alfpar = drP!pn_alfpar : dr!sc_numpar = drP!pn_numpar : dr!sc_numrata = 0
         dr!sc_datsca = NTSCDate(drP!datreg) : dr!sc_importo = Math.Abs(dSaldo) : dr!xx_importo = Math.Abs(dSaldo) : dr!sc_flsaldato = "N"
         dr!xx_descr = DescrConto(nConto)
         dt.Rows.Add(dr)
      Next
      Return dt
   End Function

   ' Payment files, one payment a line (columns from 1). BancoPosta (bollettino 896): 1-12 postal account, 22-31 amount in
   ' cents, 32-49 customer code (16 digits + 2 check digits, their remainder of 93). MAV: 1-17 MAV code (16 digits + check
   ' digit), 24-36 amount in cents. PVR (ESR credit record, type 3): 1-3 transaction (xx2 credit; 999/995 totals),
   ' 13-39 reference (26 digits + check digit), 40-49 amount in cents. Check digits of MAV and PVR: recursive modulo 10.
   ' The last 16 digits of the code are year (4), number (9) and instalment (3) of the due date.
   Private Shared ReadOnly nTracciato As Integer() = {32, 18, 22, 10, 1, 17, 24, 13, 13, 27, 40, 10}

   ''' <summary>The open due dates a payment file pays (sc_flsaldato 'S'); the lines not matched go to the log.</summary>
   Private Function LeggiFilePagamenti(ByVal strFile As String, ByVal nProvv As Integer) As DataTable
      Dim dtAperte As DataTable = ScadenzeAperte(0, False)
      Dim dt As DataTable = dtAperte.Clone
      Dim lstLog As New List(Of String)
      Dim n As Integer = 0
      For Each strRiga As String In System.IO.File.ReadAllLines(strFile)
         n += 1
         If strRiga.Trim = "" OrElse (nProvv = 5 AndAlso (strRiga.StartsWith("999") Or strRiga.StartsWith("995"))) Then Continue For
         Dim strErr As String = AbbinaPagamento(strRiga, nProvv, dtAperte, dt)
         If strErr <> "" Then lstLog.Add("Riga " & n & ": " & strErr & ": " & strRiga)
      Next
      If lstLog.Count > 0 Then
         LogFileName = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetFileNameWithoutExtension(strFile) & "_" & Date.Now.ToString("yyyyMMddHHmmss") & ".log")
         System.IO.File.WriteAllLines(LogFileName, lstLog)
         LogError = True
      End If
      Return dt
   End Function

   ''' <summary>Moves the due date a payment line names from dtAperte to dt; otherwise returns why it can't.</summary>
   Private Function AbbinaPagamento(ByVal strRiga As String, ByVal nProvv As Integer, ByVal dtAperte As DataTable, ByVal dt As DataTable) As String
      Dim p As Integer = (nProvv - 3) * 4
      If strRiga.Length < Math.Max(nTracciato(p) + nTracciato(p + 1), nTracciato(p + 2) + nTracciato(p + 3)) - 1 Then Return "riga incompleta"
      If nProvv = 5 AndAlso strRiga(2) <> "2"c Then Return "movimento non di accredito"
      If nProvv = 3 AndAlso strNumCCBancoPosta.Trim <> "" AndAlso strRiga.Substring(0, 12).TrimStart("0"c) <> strNumCCBancoPosta.Trim.TrimStart("0"c) Then
         Return "conto corrente postale diverso da " & strNumCCBancoPosta
      End If
      Dim strRif As String = strRiga.Substring(nTracciato(p) - 1, nTracciato(p + 1)), strImp As String = strRiga.Substring(nTracciato(p + 2) - 1, nTracciato(p + 3))
      If Not (strRif & strImp).All(AddressOf Char.IsDigit) Then Return "riferimento o importo non numerico"
      Dim bValido As Boolean = If(nProvv = 3, CLng(strRif.Substring(0, 16)) Mod 93 = CInt(strRif.Substring(16)),
                                  CifraControllo(strRif.Substring(0, strRif.Length - 1)) = AscW(strRif(strRif.Length - 1)) - 48)
      If Not bValido Then Return "cifra di controllo errata"
      strRif = strRif.Substring(If(nProvv = 5, 10, 0), 16)
      Dim strFiltro As String = "sc_annpar = " & CInt(strRif.Substring(0, 4)) & " AND sc_numpar = " & CLng(strRif.Substring(4, 9)) & " AND sc_numrata = " & CInt(strRif.Substring(13)) &
                                If(nProvv = 3, " AND sc_alfpar = " & CStrSQL(SerieOSpazio(strSeriePartitaBancoposta)), "")
      Dim drS() As DataRow = dtAperte.Select(strFiltro)
      If drS.Length <> 1 Then Return If(drS.Length = 0, "nessuna scadenza aperta", "più scadenze aperte") & " per anno " & strRif.Substring(0, 4) & ", partita " & CLng(strRif.Substring(4, 9)) & ", rata " & CInt(strRif.Substring(13))
      Dim dImporto As Decimal = CDec(strImp) / 100
      If dImporto <> NTSCDec(drS(0)!sc_importo) Then Return "importo " & dImporto.ToString("#,##0.00") & " diverso da quello della scadenza (" & NTSCDec(drS(0)!sc_importo).ToString("#,##0.00") & ")"
      drS(0)!sc_flsaldato = "S"
      dt.ImportRow(drS(0))
      dtAperte.Rows.Remove(drS(0))
      Return ""
   End Function

   ''' <summary>Check digit of a number, recursive modulo 10 (PVR, MAV).</summary>
   Private Shared Function CifraControllo(ByVal strCifre As String) As Integer
      Dim nTab() As Integer = {0, 9, 4, 6, 8, 2, 7, 1, 3, 5}, nRiporto As Integer = 0
      For Each c As Char In strCifre
         nRiporto = nTab((nRiporto + AscW(c) - 48) Mod 10)
      Next
      Return (10 - nRiporto) Mod 10
   End Function

   ''' <summary>
   ''' Phase 2: the rows of the payment for the due dates dsPagam marks: the customer/supplier on each open item (one row
   ''' per due date with bFlag1), against the cash/bank account (the bank of the due date when none; one row per account
   ''' row with bFlag2), the withholding and the expenses; with bZoomAcconti, against the header open item. The due dates
   ''' become settled by this registration. An empty row the form was on gives way to them.
   ''' </summary>
   Public Sub SelezScadFase2(ByVal dr As DataRow, ByVal bRiferimFattureInCG As Boolean, ByVal nEser As Integer, ByVal nProvv As Integer, ByVal nCausale As Integer,
                             ByVal dsPagam As DataSet, ByVal strTableIn As String, ByRef strMsg As String, ByVal nContoCassa As Integer, ByVal nContoRitenute As Integer,
                             ByVal bFlag1 As Boolean, ByVal bFlag2 As Boolean, ByVal nContoSpese As Integer, ByVal dSpese As Decimal, ByVal bZoomAcconti As Boolean,
                             ByVal bDaDistRiba As Boolean)
      Dim drSel() As DataRow = dsPagam.Tables(strTableIn).Select("sc_flsaldato <> 'N'", "sc_datsca, sc_conto, sc_numrata")
      If drSel.Length = 0 Then Return
      Dim strFonte As String = {"", "Distinta: ", "Esito RiBa: ", "BancoPosta: ", "MAV: ", "PVR: "}(Math.Max(0, Math.Min(5, nProvv)))
      Dim dtCF As New DataTable, dtCassa As New DataTable
      dtCF.Columns.Add("chiave") : dtCF.Columns.Add("importo", GetType(Decimal)) : dtCF.Columns.Add("descr") : dtCF.Columns.Add("cassa", GetType(Integer))
      dtCassa = dtCF.Clone
      Dim dTotCF As Decimal = 0, dRitenute As Decimal = 0
      For Each drS As DataRow In drSel
         Dim strChiave As String = Chiave(drS, "sc_")
         Dim dImporto As Decimal = If(SaldoPartita(strChiave) >= 0, -1, 1) * NTSCDec(drS!xx_importo)
         Dim strRiga As String = strChiave & If(bFlag1, "|" & NTSCInt(drS!sc_numrata), "")
         Dim drR() As DataRow = dtCF.Select("chiave = " & CStrSQL(strRiga))
         If drR.Length = 0 Then
            Dim nCassa As Integer = If(nContoCassa <> 0, nContoCassa,
                                       NTSCInt(oApp.DbScalar("SELECT tb_conto FROM TABBANC WHERE codditt = @p0 AND tb_codbanc = @p1", strDitta, NTSCInt(drS!sc_codbanc))))
            dtCF.Rows.Add(strRiga, dImporto, strFonte & DescrizionePagamento(strChiave, bRiferimFattureInCG) &
                          If(bFlag1 And NTSCInt(drS!sc_numrata) <> 0, " rata " & NTSCInt(drS!sc_numrata), ""), nCassa)
         Else
            drR(0)!importo = NTSCDec(drR(0)!importo) + dImporto
         End If
         dTotCF += dImporto
         If nContoRitenute <> 0 Then dRitenute += NTSCDec(drS!xx_ritenuta)
      Next
      Dim bOld As Boolean = bInInsertScadenze
      bInInsertScadenze = True
      Try
         If dr IsNot Nothing AndAlso dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached AndAlso NTSCInt(dr!pn_riga) > 0 AndAlso
            NTSCDec(dr!pn_dare) = 0 AndAlso NTSCDec(dr!pn_avere) = 0 Then dr.Delete()
         For Each drR As DataRow In dtCF.Rows
            AggiungiRigaPagamento(NTSCStr(drR!chiave), NTSCDec(drR!importo), NTSCStr(drR!descr))
            If bZoomAcconti Then Continue For
            Dim strCassa As String = NTSCInt(drR!cassa) & If(bFlag2, "|" & NTSCStr(drR!chiave), "")
            Dim drC() As DataRow = dtCassa.Select("chiave = " & CStrSQL(strCassa))
            If drC.Length = 0 Then dtCassa.Rows.Add(strCassa, -NTSCDec(drR!importo), NTSCStr(drR!descr), NTSCInt(drR!cassa)) Else drC(0)!importo = NTSCDec(drC(0)!importo) - NTSCDec(drR!importo)
         Next
         If bZoomAcconti Then
            AggiungiRigaPagamento(ChiavePartita(lContoCF, nAnnpar, strAlfpar, lNumpar), -dTotCF, "Compensazione acconti")
         Else
            Dim dRitSegno As Decimal = -Math.Sign(dTotCF) * dRitenute
            If dRitSegno <> 0 Then AggiungiRigaPagamento(ChiavePartita(nContoRitenute, 0, " ", 0), dRitSegno, strFonte & "Ritenute")
            If nContoSpese <> 0 And dSpese <> 0 Then AggiungiRigaPagamento(ChiavePartita(nContoSpese, 0, " ", 0), dSpese, strFonte & "Spese")
            If dtCassa.Rows.Count > 0 Then dtCassa.Rows(0)!importo = NTSCDec(dtCassa.Rows(0)!importo) - dRitSegno - If(nContoSpese <> 0, dSpese, 0D)
            For Each drC As DataRow In dtCassa.Rows
               If NTSCInt(drC!cassa) = 0 Then
                  strMsg = "Conto cassa/banca non indicato: la registrazione va completata"
               Else
                  AggiungiRigaPagamento(ChiavePartita(NTSCInt(drC!cassa), 0, " ", 0), NTSCDec(drC!importo), If(bFlag2, NTSCStr(drC!descr), strFonte & If(strDescr.Trim = "", "Pagamento scadenze", strDescr.Trim)))
               End If
            Next
         End If
         For Each drS As DataRow In drSel
            If NTSCInt(drS!sc_numrata) = 0 Then Continue For
            AggiungiScad(NTSCInt(drS!sc_conto), NTSCInt(drS!sc_annpar), NTSCStr(drS!sc_alfpar), NTSCInt(drS!sc_numpar))
            For Each drP As DataRow In dsPrin.Tables("SCADEN").Select(FiltroPartita(Chiave(drS, "sc_")) & " AND sc_numrata = " & NTSCInt(drS!sc_numrata))
               drP!sc_flsaldato = "S" : drP!sc_dtsaldato = NTSCDate(strDatreg) : drP!sc_rgsaldato = lNumeroReg
            Next
         Next
      Finally
         bInInsertScadenze = bOld
      End Try
      PrinIsChanged = True
   End Sub

   ''' <summary>Description of the settlement of an open item: its document with bRiferimFattureInCG, else the open item.</summary>
   Private Function DescrizionePagamento(ByVal strChiave As String, ByVal bRiferimFattureInCG As Boolean) As String
      Dim k() As String = strChiave.Split("|"c)
      If bRiferimFattureInCG Then
         Dim oPar() As Object = Nothing
         Dim dt As DataTable = oApp.DbQuery("SELECT pn_numdoc, pn_alfdoc, pn_datdoc FROM PRINOT WHERE " & SqlPartita("pn_", strChiave, oPar) & " AND pn_numdoc <> 0 ORDER BY pn_datreg LIMIT 1", oPar)
         If dt.Rows.Count > 0 Then Return "Saldo fatt. n. " & NTSCInt(dt.Rows(0)!pn_numdoc) & NTSCStr(dt.Rows(0)!pn_alfdoc).Trim & " del " & NTSCDate(dt.Rows(0)!pn_datdoc).ToShortDateString
      End If
      Return "Saldo partita " & k(3) & If(k(2).Trim = "", "", "/" & k(2).Trim) & " del " & k(1)
   End Function

   ''' <summary>Adds a journal row on an account and open item (strChiave) for a signed amount (+ debit, - credit).</summary>
   Private Sub AggiungiRigaPagamento(ByVal strChiave As String, ByVal dImporto As Decimal, ByVal strDescrRiga As String)
      If dImporto = 0 Then Return
      Dim k() As String = strChiave.Split("|"c)
      Dim dt As DataTable = dsPrin.Tables("PRINOT")
      Dim dr As DataRow = dt.NewRow
      Dim drC As DataRow = LeggiConto(NTSCInt(k(0)))
      dr!pn_conto = NTSCInt(k(0)) : dr!xx_conto = If(drC Is Nothing, "", NTSCStr(drC!an_descr1))
      dr!pn_partite = If(drC IsNot Nothing AndAlso NTSCStr(drC!an_partite) = "S", "S", "N")
      dr!pn_scadenz = If(drC IsNot Nothing AndAlso NTSCStr(drC!an_scadenz) = "S", "S", "N")
      If NTSCInt(k(3)) <> 0 Then dr!pn_annpar = NTSCInt(k(1)) : dr!pn_alfpar = k(2) : dr!pn_numpar = NTSCInt(k(3))
      dr!pn_descr = strDescrRiga
      ImpostaImporto(dr, If(dImporto > 0, "D", "A"), Math.Abs(dImporto), 0)
      dt.Rows.Add(dr)
   End Sub

   ''' <summary>
   ''' Fills the header of a purchase invoice from the coding line of a PVR slip ("tt" type, amount in cents and check
   ''' digit, "&gt;", reference of 27 digits, "+", participant number of 9 digits, "&gt;"): the supplier with that PVR
   ''' number, the currency of the slip (types 2x/3x euro, else Swiss francs), its exchange rate and the total.
   ''' </summary>
   Public Sub ImportPVR(ByVal strIdPVR As String)
      Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(NTSCStr(strIdPVR).Replace(" ", ""), "^(\d\d)(\d{10})?(\d)>(\d{27})\+(\d{9})>$")
      If Not m.Success OrElse CifraControllo(m.Groups(1).Value & m.Groups(2).Value) <> CInt(m.Groups(3).Value) OrElse
         CifraControllo(m.Groups(4).Value.Substring(0, 26)) <> CInt(m.Groups(4).Value.Substring(26)) Then
         Errore("Identificativo PVR non valido: " & strIdPVR)
         Return
      End If
      Dim oConto As Object = oApp.DbScalar("SELECT an_conto FROM ANAGRA WHERE codditt = @p0 AND an_tipo = 'F' AND an_pvrnum = @p1", strDitta, m.Groups(5).Value)
      If oConto Is Nothing Then
         Errore("Nessun fornitore ha il numero di aderente PVR " & m.Groups(5).Value)
         Return
      End If
      Dim strSigla As String = If("23".Contains(m.Groups(1).Value(0)), "EUR", "CHF")
      Dim oValuta As Object = oApp.DbScalar("SELECT tb_codvalu FROM TABVALU WHERE codditt = @p0 AND tb_sigla = @p1", strDitta, strSigla)
      If oValuta Is Nothing Then
         Errore("Valuta " & strSigla & " non codificata")
         Return
      End If
      Me.strIdPVR = NTSCStr(strIdPVR).Trim
      lContoCF = NTSCInt(oConto)
      LeggiContoCF(lContoCF)
      nValuta = NTSCInt(oValuta)
      dCambio = CercaCambioDiOggi(nValuta, strDatreg)
      Dim dImporto As Decimal = If(m.Groups(2).Success, CDec(m.Groups(2).Value) / 100, 0D)
      dTotdocval = If(nValuta = 0, 0D, dImporto)
      dTotDoc = If(nValuta = 0, dImporto, If(dCambio = 0, 0D, ArrDblEcc(dImporto / dCambio, oApp.NDecImporti)))
      PrinIsChanged = True
      ThrowRemoteEvent("VISVALUTA:|CODVALU_N:" & nValuta & "|CAMBIO__N:" & dCambio & "|CONTO__CF:" & lContoCF & "|TOTALDOCV:" & dTotdocval & "|TOTDOCNEW:" & dTotDoc)
   End Sub
#End Region

End Class
