''' <summary>
''' Business entity of the journal entry (prima nota): state, load and save of a registration. Header, rows
''' and VAT rows are in CLECGPRIN.Testata.vb and CLECGPRIN.Righe.vb; members of later steps in CLECGPRIN.Altri.vb.
''' </summary>
Partial Public Class CLECGPRIN
   Inherits CLE__BASN

   ''' <summary>
   ''' The application object through which every query, message box and transaction of the class
   ''' passes. Init sets it, so Init must run before any other method.
   ''' </summary>
   Protected oApp As CLE__APP
   Protected strDitta As String = ""
   ''' <summary>
   ''' The caller's DataSet, kept from Apri. CostruisciRighe and Salva read its PRINOT, MOVIVA,
   ''' PNNOTE and INCIVADIFF tables, and Ripristina empties them.
   ''' </summary>
   Protected dsPrin As DataSet
   ''' <summary>
   ''' Snapshot of PRINOT taken when the registration is opened. For a new registration it is a
   ''' Clone, with columns and no rows; for a stored one it is a Copy that includes the loaded rows.
   ''' </summary>
   Protected dttPrinOrig As DataTable
   ''' <summary>
   ''' The date the registration is stored under. Salva deletes the old rows by this date, and the
   ''' duplicate checks exclude this date and number, so a changed date moves the registration
   ''' instead of leaving a copy behind.
   ''' </summary>
   Protected strDatregOrig As String = ""
   ''' <summary>
   ''' Register, protocol and VAT year as loaded. On delete or update, Salva recomputes the last
   ''' protocol of these original keys after the old rows are gone. For example, moving protocol 5
   ''' from register 1 to register 2 lowers register 1's counter to the highest number still stored.
   ''' </summary>
   Protected nRegiva1Orig, nRegiva2Orig, nNumpro1Orig, nNumpro2Orig, nAnnoIvaOrig As Integer
   ''' <summary>
   ''' A series with no value is a single space, as SerieOSpazio makes it. The protocol queries
   ''' compare series by equality, so "" would not match stored rows.
   ''' </summary>
   Protected strAlfpro1Orig As String = " ", strAlfpro2Orig As String = " "

#Region "Stato (1.1, 1.2, 1.15)"
   ''' <summary>
   ''' Apri sets bNew and bOpen as opposites. bOpen makes TestPresalva check the protocols, and
   ''' bPrinHasChanges backs PrinIsChanged.
   ''' </summary>
   Public bInApri, bNew, bNonValidare, bOpen, bPrinHasChanges As Boolean
   Public dttDitta As New DataTable
   ''' <summary>
   ''' Exercise of the open registration, set at the end of Apri. It keys the TABREGB reservation,
   ''' is written as pn_escomp, and filters CalcolaSaldoAttuale, where 0 means all exercises.
   ''' </summary>
   Public nEscompCorr As Integer
   Public strCodpcon As String = ""
   ''' <summary>
   ''' Apri sets bRegNonModifCanc when the exercise is closed, and TestPresalva then refuses both
   ''' saving and deleting. bRegsubollato is set when either VAT register was printed up to the
   ''' registration date or later.
   ''' </summary>
   Public bBloccaIva, bRegistrazIva, bRegNonModifCanc, bRegsubollato As Boolean
   Public dttTabcauc As New DataTable
   ''' <summary>
   ''' Registration number, which for a new registration is the one reserved in TABREGB by Apri.
   ''' </summary>
   Public lNumeroReg As Integer
   Public strDatreg As String = ""
   Public strDtLiquidef As String = "01/01/1900"
   ''' <summary>
   ''' Only "S" or "N": Apri turns any stored value other than "S" into "N", and Salva writes it
   ''' back as pn_integr.
   ''' </summary>
   Public strPnint As String = "N"
   ''' <summary>
   ''' Apri derives these from the module masks; bGestStanziamenti is on when either bModCI or bCa2
   ''' is on.
   ''' </summary>
   Public bCa2, bGestStanziamenti, bModCI As Boolean
   Public lIIttproesebappo, lIItttasks As Integer

   ''' <summary>
   ''' Apri, Ripristina and a successful Salva reset this to False.
   ''' </summary>
   Public Property PrinIsChanged As Boolean
      Get
         Return bPrinHasChanges
      End Get
      Set(ByVal value As Boolean)
         bPrinHasChanges = value
      End Set
   End Property
#End Region

#Region "Testata (1.3, 1.4, 1.5, 1.12)"
   ''' <summary>
   ''' When a forced flag is set, Salva keeps the typed protocol instead of asking RitornaNumPro for
   ''' one, and TestPresalva checks it against the stored ones.
   ''' </summary>
   Public bForzaProt1, bForzaProt2 As Boolean
   Public dTiporelProtNum, dTiporelProtNum2 As Decimal
   ''' <summary>
   ''' Suffixes 1 and 2 are the two VAT registers a registration can post to. Each has its own
   ''' register, series and protocol, stored in pn_regiva1/2, pn_alfpro1/2 and pn_numpro1/2.
   ''' </summary>
   Public nNumpro1, nNumpro2, nRegiva1, nRegiva2 As Integer
   Public strAlfpro1 As String = " ", strAlfpro2 As String = " "
   Public strObbnpro As String = "N", strObbndoc As String = "N"
   Public strTregiva1 As String = " ", strTregiva2 As String = " "
   Public bConfnumdoc As Boolean
   ''' <summary>
   ''' Customer/supplier account of a VAT registration. TestPresalva requires it, and RiempiControp
   ''' gives it as contra account to every other row.
   ''' </summary>
   Public lContoCF As Integer
   Public strContoCF As String = ""
   Public strSegnoContoCf As String = "D", strTipoContoCf As String = " ", strTipsogContoCf As String = " "
   Public dCambio, dTotDoc, dTotdocval As Decimal
   Public lNumdoc, lNumpar, nAnnpar, nCodCcos, nValuta As Integer
   Public strAlfDoc As String = " ", strAlfpar As String = " ", strDatdoc As String = "", strDescr As String = ""
   Public strDtcomiva As String = "", strDtcomplaf As String = ""
   Public bModDII As Boolean
   Public lNumDic, nAnnDic As Integer
#End Region

#Region "Righe e IVA (1.6, 1.7)"
   Public Const MAXARRAYITEM As Integer = 30
   Public bGiroAutom, bInInsertScadenze, bSeqObbl As Boolean
   Public bIvaVisContoeIvaInContr As Boolean = True
   ''' <summary>
   ''' Non-deductible VAT. Its sign chooses the side of the automatic transfer row in
   ''' CostruisciRighe: a positive value is posted in debit, a negative one in credit, always for
   ''' the absolute value.
   ''' </summary>
   Public dIvaNoDetr, dIvaNoDetrVal, dTotIva As Decimal
   ''' <summary>
   ''' gnCrighe is set by Apri to MaxRiga() once the rows are loaded.
   ''' </summary>
   Public gnCrighe, nMaxRiga, nCsrigaCF As Integer
   ''' <summary>
   ''' lCurContiva1 is the account used for the non-deductible transfer when no grid row sits on the
   ''' required side.
   ''' </summary>
   Public lContoIVASplitPayment, lCurContiva1, lCurContiva2 As Integer
   Public strContoIVASplitPayment As String = "", strDesCurContiva2 As String = ""
   ''' <summary>
   ''' strSegnoContiva2 is the side of the automatic double posting on register 2's VAT account,
   ''' which carries the full tax amount.
   ''' </summary>
   Public strSegnoContiva1 As String = "A", strSegnoContiva2 As String = "D"
   Public bAutoDoubleIva, bAutoDoubleIvaSTD, bForfettario As Boolean
   Public nIvaDiff As Integer
   Public strTipoDocIva As String = " "
   ''' <summary>
   ''' Account of the automatic double posting; while it is 0, CostruisciRighe adds no
   ''' double-posting row.
   ''' </summary>
   Protected lContoIva1, lContoIva2 As Integer
#End Region

#Region "Impostazioni (1.14)"
   ''' <summary>
   ''' Settings read by the checks and the row builder. bCheckDatregIVA enables the document-date
   ''' check, bControllaNumdoc the duplicate-document check, and bNoRiempiControp skips
   ''' RiempiControp.
   ''' </summary>
   Public bAutoCollegaScadenze, bCalcolaScadSuABPD, bCheckDatregIVA, bControllaNumdoc, bGestBancoposta, bGestMAV, bGestPVR As Boolean
   Public bNoRiempiControp, bProponiIvaInded, bSelDichAutomaticamente, bUsaDtDocPerCambioSuRegA As Boolean
   Public nCodpagRDDefault As Integer
   Public strCausNotAllow As String = "", strNumCCBancoPosta As String = "", strPassw As String = "nts", strSeriePartitaBancoposta As String = " "
#End Region

#Region "Avvio e ditta"
   ''' <summary>
   ''' Keeps only the application object and its company, and starts an empty dsCemo; it returns
   ''' True in every case.
   ''' </summary>
   Public Function Init(ByVal oApp As CLE__APP, ByVal oScript As Object, ByVal oCleComm As Object, ByVal strParam As String,
                        ByVal bRemoting As Boolean, ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
      Me.oApp = oApp
      strDitta = oApp.Ditta
      dsCemo = New DataSet
      Return True
   End Function

   ''' <summary>Reads the company row into dttDitta (both the caller's and the entity's) and the company flags.</summary>
   Public Function LeggiDatiDitta(ByVal strDitta As String, ByRef dttDitta As DataTable) As Boolean
      ' The company switches before the lookup, so it changes even when the lookup fails and False
      ' is returned.
      Me.strDitta = strDitta
      Me.dttDitta = oApp.DbQuery("SELECT * FROM TABANAZ WHERE codditt = @p0", strDitta)
      If Me.dttDitta.Rows.Count = 0 Then
         oApp.MsgBoxErr("Ditta '" & strDitta & "' inesistente")
         Return False
      End If
      ' The caller receives the same DataTable object as the entity, so both hold one table rather
      ' than two copies.
      dttDitta = Me.dttDitta
      With Me.dttDitta.Rows(0)
         strCodpcon = NTSCStr(!tb_codpcon)
         ' The company counts as flat-rate only when tb_forfett is exactly "S".
         bForfettario = NTSCStr(!tb_forfett) = "S"
      End With
      Return True
   End Function

   Public Function ValidaEsComp(ByVal nEscomp As Integer, ByRef strDescr As String) As Boolean
      ' When the lookup gives Nothing, the exercise is reported as missing and strDescr stays
      ' unchanged.
      Dim o As Object = oApp.DbScalar("SELECT tb_desesco FROM TABESCO WHERE codditt = @p0 AND tb_codesco = @p1", strDitta, nEscomp)
      If o Is Nothing Then
         oApp.MsgBoxErr("Esercizio " & nEscomp & " inesistente")
         Return False
      End If
      strDescr = NTSCStr(o)
      Return True
   End Function

   Public Function GetLastDatReg(ByVal strDitta As String, ByVal nEscomp As Integer) As Date
      ' Highest registration date stored in the exercise.
      Dim o As Object = oApp.DbScalar("SELECT MAX(pn_datreg) FROM PRINOT WHERE codditt = @p0 AND pn_escomp = @p1", strDitta, nEscomp)
      ' When the scalar is Nothing, the result is the default Date that Nothing converts to, not
      ' an error.
      Return If(o Is Nothing, Nothing, NTSCDate(o))
   End Function
#End Region

#Region "Apertura"
   ''' <summary>
   ''' Opens registration nNumreg of strDatreg (or of exercise nEscomp) or, with bNuovo, reserves the next number of
   ''' the exercise and starts an empty one; strDatreg becomes the registration's date. Builds the tables of dsPrin; bGiroIvaIndAutom tells whether the stored
   ''' registration holds an automatic transfer of non-deductible VAT.
   ''' </summary>
   Public Function Apri(ByRef strDatreg As String, ByRef nNumreg As Integer, ByVal bNuovo As Boolean, ByVal nModuli As Integer,
                        ByVal nModuliExt As Integer, ByVal strEscomp As String, ByRef dsPrin As DataSet, ByRef bGiroIvaIndAutom As Boolean,
                        ByRef nEscomp As Integer, ByVal nModuliSup As Integer) As Boolean
      ' The reference to the caller's DataSet is kept, so the tables built and filled here are the
      ' ones the caller's grids show.
      Me.dsPrin = dsPrin
      CreaTabelle()
      AzzeraTestata()
      RiempiCaucset(Nothing)
      ' Each module flag is one bit of a mask: bit 128 of nModuliSup, and bits 128 and 256 of
      ' nModuli. With nModuli = 384, both bModCI and bCespiti are on.
      bCa2 = (nModuliSup And 128) <> 0
      bModCI = (nModuli And 128) <> 0
      bCespiti = (nModuli And 256) <> 0
      bGestStanziamenti = bModCI Or bCa2
      bGiroIvaIndAutom = False
      ' This check runs after the reset, so a rejected date leaves an empty header and empty
      ' tables.
      If NTSCDate(strDatreg) = dtMinima Then Return Fallito("Data di registrazione non valida")

      If bNuovo Then
         Dim dtEs As DataTable = oApp.DbQuery("SELECT * FROM TABESCO WHERE codditt = @p0 AND tb_codesco = @p1", strDitta, nEscomp)
         If dtEs.Rows.Count = 0 Then Return Fallito("Esercizio " & nEscomp & " inesistente")
         ' Both ends of the exercise are inclusive: a date equal to tb_dtinies or to tb_dtfines is
         ' accepted.
         If NTSCDate(strDatreg) < NTSCDate(dtEs.Rows(0)!tb_dtinies) Or NTSCDate(strDatreg) > NTSCDate(dtEs.Rows(0)!tb_dtfines) Then
            Return Fallito("La data di registrazione non è compresa nell'esercizio " & nEscomp)
         End If
         If NTSCStr(dtEs.Rows(0)!tb_chiuso) = "S" Then Return Fallito("L'esercizio " & nEscomp & " è chiuso")
         ' The next number is one above the highest of the stored registrations and the
         ' reservations in TABREGB for the exercise. With a PRINOT maximum of 120 and a TABREGB
         ' maximum of 123, the new number is 124.
         nNumreg = NTSCInt(oApp.DbScalar("SELECT MAX(n) FROM (SELECT MAX(pn_numreg) AS n FROM PRINOT WHERE codditt = @p0 AND pn_escomp = @p1 " &
                                         "UNION ALL SELECT MAX(tb_numreg) FROM TABREGB WHERE codditt = @p0 AND tb_anno = @p1)", strDitta, nEscomp)) + 1
         ' The reservation row is counted by the MAX above, so another Apri of a new registration
         ' after this insert gets a higher number. Salva or AnnullaTabregb removes it.
         oApp.DbExec("INSERT INTO TABREGB (codditt, tb_anno, tb_numreg, tb_opnome, tb_datins) VALUES (@p0, @p1, @p2, @p3, @p4)",
                     strDitta, nEscomp, nNumreg, oApp.User.Nome, Date.Now)
         ' The date is stored in short-date form, and the commitment dates start equal to it.
         Me.strDatreg = NTSCDate(strDatreg).ToShortDateString
         strDtcomiva = Me.strDatreg
         strDtcomplaf = Me.strDatreg
         dttPrinOrig = dsPrin.Tables("PRINOT").Clone
      Else
         ' The query matches the number either on the given date or within the exercise. Rows with
         ' the exact date sort first, then the most recent date, so dr0 belongs to the chosen
         ' registration; the loop below drops rows of other dates.
         Dim dtReg As DataTable = oApp.DbQuery("SELECT * FROM PRINOT WHERE codditt = @p0 AND pn_numreg = @p1 AND (date(pn_datreg) = date(@p2) OR pn_escomp = @p3) " &
                                               "ORDER BY date(pn_datreg) = date(@p2) DESC, pn_datreg DESC, pn_riga", strDitta, nNumreg, NTSCDate(strDatreg), nEscomp)
         If dtReg.Rows.Count = 0 Then Return Fallito("Registrazione n. " & nNumreg & " del " & strDatreg & " inesistente")
         Dim dr0 As DataRow = dtReg.Rows(0)
         Dim dtDat As Date = NTSCDate(dr0!pn_datreg)
         ' Any failure from here on returns through Fallito, with the tables possibly only partly
         ' filled.
         If Not CaricaCausale(NTSCInt(dr0!pn_causale), False) Then Return Fallito("Causale " & NTSCStr(dr0!pn_causale) & " della registrazione inesistente")
         Me.strDatreg = dtDat.ToShortDateString
         nEscomp = NTSCInt(dr0!pn_escomp)
         strPnint = If(NTSCStr(dr0!pn_integr) = "S", "S", "N")
         nRegiva1 = NTSCInt(dr0!pn_regiva1) : nRegiva2 = NTSCInt(dr0!pn_regiva2)
         LeggiRegistro(1, nRegiva1) : LeggiRegistro(2, nRegiva2)
         ' The series go through SerieOSpazio, so an empty stored series becomes " " like the
         ' field defaults.
         strAlfpro1 = SerieOSpazio(dr0!pn_alfpro1) : nNumpro1 = NTSCInt(dr0!pn_numpro1)
         strAlfpro2 = SerieOSpazio(dr0!pn_alfpro2) : nNumpro2 = NTSCInt(dr0!pn_numpro2)
         nAnnDic = NTSCInt(dr0!pn_anndic) : lNumDic = NTSCInt(dr0!pn_numdic)
         ' These original values stay untouched until Salva, which uses them to recompute the
         ' protocol counters the registration leaves.
         nRegiva1Orig = nRegiva1 : strAlfpro1Orig = strAlfpro1 : nNumpro1Orig = nNumpro1
         nRegiva2Orig = nRegiva2 : strAlfpro2Orig = strAlfpro2 : nNumpro2Orig = nNumpro2
         nAnnoIvaOrig = NTSCInt(dr0!pn_annoiva)
         ' Rows come in pn_riga order. Generated VAT-account and transfer rows are not loaded into
         ' the grid, because CostruisciRighe rebuilds them from MOVIVA on every save; only the
         ' presence of a transfer is reported, through bGiroIvaIndAutom.
         For Each drDb As DataRow In dtReg.Select("", "pn_riga")
            If NTSCDate(drDb!pn_datreg) <> dtDat Then Continue For
            If NTSCInt(drDb!pn_csriga) = CSRIGA_GIRO Then bGiroIvaIndAutom = True : Continue For
            If NTSCInt(drDb!pn_csriga) = CSRIGA_CONTOIVA Then Continue For
            Dim dr As DataRow = dsPrin.Tables("PRINOT").NewRow
            CopiaRiga(drDb, dr)
            CompletaRigaPrinot(dr)
            dsPrin.Tables("PRINOT").Rows.Add(dr)
         Next
         ' VAT rows are loaded in mi_riga order, and each gets its VAT-code description and
         ' account description for display.
         For Each drDb As DataRow In oApp.DbQuery("SELECT * FROM MOVIVA WHERE codditt = @p0 AND date(mi_datreg) = date(@p1) AND mi_numreg = @p2 ORDER BY mi_riga",
                                                 strDitta, dtDat, nNumreg).Rows
            Dim dr As DataRow = dsPrin.Tables("MOVIVA").NewRow
            CopiaRiga(drDb, dr)
            dr!xx_desciva = NTSCStr(oApp.DbScalar("SELECT tb_desciva FROM TABCIVA WHERE codditt = @p0 AND tb_codciva = @p1", strDitta, NTSCInt(dr!mi_codiva)))
            dr!xx_descr1 = DescrConto(NTSCInt(dr!mi_conto))
            dsPrin.Tables("MOVIVA").Rows.Add(dr)
         Next
         ' Each entry is "table|prefix", and the prefix builds the key column names, for example
         ' py_datreg and py_numreg. These tables are copied as stored.
         For Each strTab As String In {"PNNOTE|py", "INCIVADIFF|id"}
            Dim s() As String = strTab.Split("|"c)
            For Each drDb As DataRow In oApp.DbQuery("SELECT * FROM " & s(0) & " WHERE codditt = @p0 AND date(" & s(1) & "_datreg) = date(@p1) AND " & s(1) & "_numreg = @p2",
                                                    strDitta, dtDat, nNumreg).Rows
               Dim dr As DataRow = dsPrin.Tables(s(0)).NewRow
               CopiaRiga(drDb, dr)
               dsPrin.Tables(s(0)).Rows.Add(dr)
            Next
         Next
         ApriScadenze(dtDat, nNumreg) : ApriRitenute(dtDat, nNumreg) : ApriCespiti(dtDat, nNumreg)
         ' On a VAT registration, the first grid row in pn_riga order gives the customer/supplier
         ' account.
         Dim drCf() As DataRow = dsPrin.Tables("PRINOT").Select("pn_riga > 0", "pn_riga")
         If bRegistrazIva AndAlso drCf.Length > 0 Then
            lContoCF = NTSCInt(drCf(0)!pn_conto)
            LeggiContoCF(lContoCF)
         End If
         Dim dtEs As DataTable = oApp.DbQuery("SELECT tb_chiuso FROM TABESCO WHERE codditt = @p0 AND tb_codesco = @p1", strDitta, nEscomp)
         ' The registration is locked only when the exercise exists and is closed; a missing
         ' exercise leaves it editable.
         bRegNonModifCanc = dtEs.Rows.Count > 0 AndAlso NTSCStr(dtEs.Rows(0)!tb_chiuso) = "S"
         bRegsubollato = RegistroStampato(strTregiva1, nRegiva1, dtDat) Or RegistroStampato(strTregiva2, nRegiva2, dtDat)
         ' A Copy, unlike the Clone of the new branch, keeps the loaded rows as the original
         ' state.
         dttPrinOrig = dsPrin.Tables("PRINOT").Copy
         CalcolaTotGriIVA(dsPrin)
      End If
      lNumeroReg = nNumreg
      nEscompCorr = nEscomp
      bNew = bNuovo
      bOpen = Not bNuovo
      gnCrighe = MaxRiga()
      strDatregOrig = Me.strDatreg
      ' Through ByRef, the caller gets back the date in the normalised short form.
      strDatreg = Me.strDatreg
      ' After AcceptChanges, the loaded rows count as unchanged, so later RowStates reflect only
      ' the user's edits.
      dsPrin.AcceptChanges()
      PrinIsChanged = False
      Return True
   End Function

   Private Function Fallito(ByVal strMsg As String) As Boolean
      ' Besides showing the message, Fallito clears bInApri, so every early exit of Apri leaves
      ' that flag off.
      oApp.MsgBoxErr(strMsg)
      bInApri = False
      Return False
   End Function

   Protected Sub AzzeraTestata()
      ' Filling dttTabcauc from the query with "WHERE 0 = 1" gives the TABCAUC columns with no
      ' rows. An empty dttTabcauc means no causale, which TestPresalva refuses.
      dttTabcauc = oApp.DbQuery("SELECT * FROM TABCAUC WHERE 0 = 1")
      bRegistrazIva = False : bBloccaIva = False : bRegNonModifCanc = False : bRegsubollato = False
      bForzaProt1 = False : bForzaProt2 = False : bConfnumdoc = False : bIvaCassaAvvisata = False
      nRegiva1 = 0 : nRegiva2 = 0 : nNumpro1 = 0 : nNumpro2 = 0 : strAlfpro1 = " " : strAlfpro2 = " "
      ' With the originals at 0, AggiornaNumProt returns at once for them, so a new registration
      ' touches no old counters.
      nRegiva1Orig = 0 : nRegiva2Orig = 0 : nNumpro1Orig = 0 : nNumpro2Orig = 0 : nAnnoIvaOrig = 0
      strTregiva1 = " " : strTregiva2 = " "
      lContoCF = 0 : strContoCF = "" : strTipsogContoCf = " " : strScadenCF = "N"
      dCambio = 0 : dTotDoc = 0 : dTotdocval = 0 : lNumdoc = 0 : lNumpar = 0 : nAnnpar = 0 : nCodCcos = 0 : nValuta = 0
      strAlfDoc = " " : strAlfpar = " " : strDatdoc = "" : strDescr = ""
      lNumDic = 0 : nAnnDic = 0 : dIvaNoDetr = 0 : dIvaNoDetrVal = 0 : dTotIva = 0 : nMaxRiga = 0 : gnCrighe = 0
      drIvaCorrente = Nothing
   End Sub

   ''' <summary>Copies the values of a database row into a row of dsPrin, column by column, in the column's type.</summary>
   Protected Shared Sub CopiaRiga(ByVal drDb As DataRow, ByVal dr As DataRow)
      ' The loop runs over the destination columns. Columns missing from the source and DBNull
      ' values are skipped, so the destination keeps its defaults; a value that cannot be
      ' converted makes Convert.ChangeType throw.
      For Each col As DataColumn In dr.Table.Columns
         If Not drDb.Table.Columns.Contains(col.ColumnName) Then Continue For
         Dim o As Object = drDb(col.ColumnName)
         If o Is DBNull.Value Then Continue For
         dr(col) = If(col.DataType Is GetType(Date), NTSCDate(o), Convert.ChangeType(o, col.DataType))
      Next
   End Sub

   Protected Shared Function SerieOSpazio(ByVal o As Object) As String
      ' Both an empty value and one that NTSCStr turns into "" become " ".
      Return If(NTSCStr(o) = "", " ", NTSCStr(o))
   End Function

   Protected Function RegistroStampato(ByVal strTregiva As String, ByVal nRegiva As Integer, ByVal dtDat As Date) As Boolean
      ' With no register type, the register never counts as printed.
      If strTregiva.Trim = "" Then Return False
      Dim o As Object = oApp.DbScalar("SELECT tb_dtulstam FROM TABREGI WHERE codditt = @p0 AND tb_tregiva = @p1 AND tb_regiva = @p2", strDitta, strTregiva, nRegiva)
      ' A register counts as printed when its last print date is on or after the registration
      ' date.
      Return o IsNot Nothing AndAlso NTSCDate(o) >= dtDat
   End Function

   Public Sub AnnullaTabregb()
      ' Releases the number reserved by Apri for a new registration. It depends on nEscompCorr and
      ' lNumeroReg, so it only makes sense after Apri.
      oApp.DbExec("DELETE FROM TABREGB WHERE codditt = @p0 AND tb_anno = @p1 AND tb_numreg = @p2", strDitta, nEscompCorr, lNumeroReg)
   End Sub

   ''' <summary>
   ''' Discards the changes of the current registration: its tables start again empty (the causale's steps stay, the
   ''' grids read them while they lose the focus) and the header is reset.
   ''' </summary>
   Public Sub Ripristina()
      If dsPrin IsNot Nothing Then
         ' Clear drops the rows without leaving deleted states behind, so nothing of the discarded
         ' edit survives for Salva.
         For Each dt As DataTable In dsPrin.Tables
            If dt.TableName <> "CAUCSET" Then dt.Clear()
         Next
      End If
      AzzeraTestata()
      PrinIsChanged = False
   End Sub
#End Region

#Region "Controlli e salvataggio"
   ''' <summary>
   ''' pn_csriga markers of generated rows. Apri skips rows carrying them, and the transfer lookup
   ''' in CostruisciRighe skips them by requiring pn_csriga &gt;= 0.
   ''' </summary>
   Protected Const CSRIGA_CONTOIVA As Integer = -9
   Protected Const CSRIGA_GIRO As Integer = -3

   ''' <summary>Checks before saving ("N" new, "U" update) or deleting ("D") the registration.</summary>
   Public Function TestPresalva(ByVal strTipoAgg As String) As Boolean
      ' A delete is checked only against a closed exercise and the linked areas; the balance and
      ' the header fields are not checked.
      If strTipoAgg = "D" Then
         If bRegNonModifCanc Then Return Errore("La registrazione appartiene ad un esercizio chiuso: non può essere cancellata")
         Return TestCollegati(strTipoAgg)
      End If
      If bRegNonModifCanc Then Return Errore("La registrazione appartiene ad un esercizio chiuso: non può essere modificata")
      If dttTabcauc.Rows.Count = 0 Then Return Errore("Indicare la causale contabile")
      ' A row with an amount but no account is refused. The UI is first sent "VAIARIGA_:" with the
      ' row number, then the error is shown.
      For Each dr As DataRow In RigheReali()
         If NTSCInt(dr!pn_conto) = 0 And (NTSCDec(dr!pn_dare) <> 0 Or NTSCDec(dr!pn_avere) <> 0) Then
            ThrowRemoteEvent("VAIARIGA_:" & NTSCStr(dr!pn_riga))
            Return Errore("Indicare il conto sulla riga " & NTSCStr(dr!pn_riga))
         End If
      Next
      ' A document number of 0 counts as missing.
      If strObbndoc = "S" And lNumdoc = 0 Then Return Errore("Numero documento obbligatorio")
      If NTSCStr(dttTabcauc.Rows(0)!tb_obbddoc) = "S" And strDatdoc.Trim = "" Then Return Errore("Data documento obbligatoria")
      If bRegistrazIva Then
         If lContoCF = 0 Then Return Errore("Indicare il conto cliente/fornitore")
         If RigheIva().Length = 0 Then Return Errore("Indicare almeno una riga IVA")
         For Each dr As DataRow In RigheIva()
            If NTSCInt(dr!mi_codiva) = 0 Then Return Errore("Indicare il codice IVA su ogni riga IVA")
         Next
         ' The document date is checked against the registration date only when the setting is on
         ' and a document date is given.
         If bCheckDatregIVA AndAlso strDatdoc.Trim <> "" AndAlso NTSCDate(strDatdoc) > NTSCDate(strDatreg) Then
            Return Errore("La data documento è successiva alla data di registrazione")
         End If
         ' A protocol is checked only when it was forced or the registration was opened. For a
         ' new, unforced registration, Salva assigns the protocol inside the transaction.
         If (bForzaProt1 Or bOpen) AndAlso ProtocolloUsato(strTregiva1, nRegiva1, strAlfpro1, nNumpro1, 1) Then
            Return Errore("Il protocollo " & nNumpro1 & " del registro " & nRegiva1 & " è già utilizzato")
         End If
         If (bForzaProt2 Or bOpen) AndAlso ProtocolloUsato(strTregiva2, nRegiva2, strAlfpro2, nNumpro2, 2) Then
            Return Errore("Il protocollo " & nNumpro2 & " del registro " & nRegiva2 & " è già utilizzato")
         End If
         ' Looks for another registration of the same account with the same document number and
         ' series in the same year. That is the year of the document date, or of the registration
         ' date when there is none. A "Yes" sets bConfnumdoc, so the question is not asked again
         ' until AzzeraTestata; a "No" returns False without an error message.
         If bControllaNumdoc And Not bConfnumdoc And lNumdoc <> 0 Then
            If oApp.DbScalar("SELECT pn_numreg FROM PRINOT WHERE codditt = @p0 AND pn_conto = @p1 AND pn_numdoc = @p2 AND pn_alfdoc = @p3 " &
                             "AND strftime('%Y', pn_datdoc) = @p4 AND NOT (date(pn_datreg) = date(@p5) AND pn_numreg = @p6) LIMIT 1",
                             strDitta, lContoCF, lNumdoc, strAlfDoc, NTSCDate(If(strDatdoc.Trim = "", strDatreg, strDatdoc)).Year.ToString,
                             NTSCDate(strDatregOrig), lNumeroReg) IsNot Nothing Then
               If oApp.MsgBoxInfoYesNo_DefNo("Esiste già un documento n. " & lNumdoc & " dello stesso conto nell'anno: confermi?") = DialogResult.No Then Return False
               bConfnumdoc = True
            End If
         End If
      End If
      ' The balance is checked on the rows Salva would write, generated VAT rows included. Debit
      ' 1,220.00 against credit 1,200.00 reports a difference of 20.00.
      Dim dtRighe As DataTable = CostruisciRighe(False)
      If dtRighe.Select("pn_conto <> 0").Length = 0 Then Return Errore("La registrazione non contiene righe")
      Dim dDare As Decimal = NTSCDec(dtRighe.Compute("SUM(pn_dare)", ""))
      Dim dAvere As Decimal = NTSCDec(dtRighe.Compute("SUM(pn_avere)", ""))
      If dDare <> dAvere Then
         Return Errore("Registrazione non quadrata: totale dare " & dDare.ToString("#,##0.00") & ", totale avere " & dAvere.ToString("#,##0.00") &
                       ", differenza " & (dDare - dAvere).ToString("#,##0.00"))
      End If
      Return TestCollegati(strTipoAgg)
   End Function

   ' Each area of the other partial files (due dates, withholding and professionals, fixed assets and second-hand
   ' goods) loads in Apri, checks in TestPresalva and writes in Salva, within its transaction, what it links to the
   ' registration.
   Partial Private Sub ApriScadenze(ByVal dtDat As Date, ByVal nNumreg As Integer)
   End Sub
   Partial Private Sub ApriRitenute(ByVal dtDat As Date, ByVal nNumreg As Integer)
   End Sub
   Partial Private Sub ApriCespiti(ByVal dtDat As Date, ByVal nNumreg As Integer)
   End Sub
   Partial Private Sub TestPresalvaScadenze(ByVal strTipoAgg As String, ByRef bOk As Boolean)
   End Sub
   Partial Private Sub TestPresalvaRitenute(ByVal strTipoAgg As String, ByRef bOk As Boolean)
   End Sub
   Partial Private Sub TestPresalvaCespiti(ByVal strTipoAgg As String, ByRef bOk As Boolean)
   End Sub
   Partial Private Sub SalvaScadenze(ByVal strTipoAgg As String, ByVal dtOrig As Date)
   End Sub
   Partial Private Sub SalvaRitenute(ByVal strTipoAgg As String, ByVal dtOrig As Date)
   End Sub
   Partial Private Sub SalvaCespiti(ByVal strTipoAgg As String, ByVal dtOrig As Date)
   End Sub

   ''' <summary>
   ''' The areas run in a fixed order, each one only while the previous ones succeeded, so the first
   ''' failure stops the rest.
   ''' </summary>
   Private Function TestCollegati(ByVal strTipoAgg As String) As Boolean
      Dim bOk As Boolean = True
      TestPresalvaRitenute(strTipoAgg, bOk)
      If bOk Then TestPresalvaCespiti(strTipoAgg, bOk)
      ' Last: computing the due dates (CALC_SCAD) may have the form save the registration.
      If bOk Then TestPresalvaScadenze(strTipoAgg, bOk)
      Return bOk
   End Function

   ''' <summary>
   ''' Errore shows the message and returns False, so callers can write Return Errore(...).
   ''' </summary>
   Protected Function Errore(ByVal strMsg As String) As Boolean
      oApp.MsgBoxErr(strMsg)
      Return False
   End Function

   Protected Function ProtocolloUsato(ByVal strTregiva As String, ByVal nRegiva As Integer, ByVal strAlfpro As String, ByVal nNumpro As Integer, ByVal nProt As Integer) As Boolean
      ' A missing register type or a protocol of 0 is never reported as used.
      If strTregiva.Trim = "" Or nNumpro = 0 Then Return False
      ' Checks both protocol slots of every other registration in the VAT year of strDatreg,
      ' excluding this one by original date and number. Protocol 5 held in pn_numpro2 of another
      ' registration of the same type, register and series counts as used.
      Return oApp.DbScalar("SELECT pn_numreg FROM PRINOT WHERE codditt = @p0 AND pn_annoiva = @p1 AND NOT (date(pn_datreg) = date(@p6) AND pn_numreg = @p7) AND " &
                           "((pn_tregiva1 = @p2 AND pn_regiva1 = @p3 AND pn_alfpro1 = @p4 AND pn_numpro1 = @p5) OR " &
                           "(pn_tregiva2 = @p2 AND pn_regiva2 = @p3 AND pn_alfpro2 = @p4 AND pn_numpro2 = @p5)) LIMIT 1",
                           strDitta, NTSCDate(strDatreg).Year, strTregiva, nRegiva, strAlfpro, nNumpro, NTSCDate(strDatregOrig), lNumeroReg) IsNot Nothing
   End Function

   ''' <summary>The VAT rows in order, without the blank one a grid holds for a new row.</summary>
   Protected Function RigheIva() As DataRow()
      ' A row counts as soon as its code, taxable amount or tax is not zero.
      Return dsPrin.Tables("MOVIVA").Select("mi_codiva <> 0 OR mi_imponib <> 0 OR mi_importo <> 0", "mi_riga")
   End Function

   ''' <summary>The live journal rows typed by the user (pn_riga > 0).</summary>
   Protected Function RigheReali() As DataRow()
      ' Rows without amounts are included here; CostruisciRighe drops them with SenzaImporti.
      Return dsPrin.Tables("PRINOT").Select("pn_riga > 0")
   End Function

   ''' <summary>A grid row with no debit, credit or currency amount: not a journal row, it is not saved.</summary>
   Protected Shared Function SenzaImporti(ByVal dr As DataRow) As Boolean
      Return NTSCDec(dr!pn_dare) = 0 And NTSCDec(dr!pn_avere) = 0 And NTSCDec(dr!pn_dareval) = 0 And NTSCDec(dr!pn_avereval) = 0
   End Function

   ''' <summary>
   ''' The rows the registration posts: on a VAT registration the customer/supplier row from the header, the VAT
   ''' account rows (register 2 too with automatic double posting) and the automatic transfer of non-deductible VAT
   ''' to the cost; then the rows of the grid. Numbered from 1, with the header values; bSoloIva leaves out the
   ''' grid rows.
   ''' </summary>
   Protected Function CostruisciRighe(ByVal bSoloIva As Boolean) As DataTable
      ' Clone gives an empty table with PRINOT's columns, so the grid's own table is never
      ' changed.
      Dim dt As DataTable = dsPrin.Tables("PRINOT").Clone
      If bRegistrazIva Then
         CompilaPrimaRigaPrinot(dt)
         Dim dtIva As DataTable = dsPrin.Tables("MOVIVA")
         ' With the automatic transfer or the non-deductible proposal on, the VAT account receives
         ' only the deductible part.
         Dim bDetrai As Boolean = bGiroAutom Or bProponiIvaInded
         ' VAT rows with zero tax are skipped, and the rest go in account order.
         For Each drIva As DataRow In dtIva.Select("mi_importo <> 0", "mi_conto")
            Dim dImp As Decimal = NTSCDec(drIva!mi_importo), dVal As Decimal = NTSCDec(drIva!mi_impval)
            ' The share QuotaIndetr computes from mi_indetr is taken off both the amount and the
            ' currency amount, the latter computed with nValuta.
            If bDetrai Then dImp -= QuotaIndetr(dImp, NTSCDec(drIva!mi_indetr), 0) : dVal -= QuotaIndetr(dVal, NTSCDec(drIva!mi_indetr), nValuta)
            AggiungiRigaGenerata(dt, NTSCInt(drIva!mi_conto), NTSCStr(drIva!mi_darave), dImp, dVal, CSRIGA_CONTOIVA, "IVA")
            ' The double posting to register 2 uses the full tax amount, not the deductible part.
            If nRegiva2 <> 0 And bAutoDoubleIva And lContoIva2 <> 0 Then
               AggiungiRigaGenerata(dt, lContoIva2, strSegnoContiva2, NTSCDec(drIva!mi_importo), NTSCDec(drIva!mi_impval), CSRIGA_CONTOIVA, "IVA")
            End If
         Next
         ' The transfer goes to the first grid row with an account on the matching side, or to
         ' lCurContiva1 when there is none. A dIvaNoDetr of 30 posts 30 in debit to the first
         ' debit row's account; -30 posts 30 in credit to the first credit row's account.
         If bGiroAutom And dIvaNoDetr <> 0 Then
            Dim nConto As Integer = lCurContiva1
            For Each dr As DataRow In dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_csriga >= 0 AND pn_conto <> 0", "pn_riga")
               If NTSCStr(dr!pn_darave) = If(dIvaNoDetr > 0, "D", "A") Then nConto = NTSCInt(dr!pn_conto) : Exit For
            Next
            AggiungiRigaGenerata(dt, nConto, If(dIvaNoDetr > 0, "D", "A"), Math.Abs(dIvaNoDetr), Math.Abs(dIvaNoDetrVal), CSRIGA_GIRO, "GIROCONTO IVA INDETRAIBILE")
         End If
      End If
      If Not bSoloIva Then
         ' ImportRow copies the grid row with its values into the new table.
         For Each dr As DataRow In RigheReali()
            If SenzaImporti(dr) Then Continue For
            dt.ImportRow(dr)
         Next
      End If
      ' Every row is renumbered from 1, generated rows first. The header's causale, document, cost
      ' centre and exercise overwrite whatever the grid rows held.
      Dim n As Integer = 0
      For Each dr As DataRow In dt.Rows
         n += 1
         dr!pn_riga = n
         dr!pn_causale = NTSCInt(dttTabcauc.Rows(0)!tb_codcauc)
         dr!pn_alfdoc = strAlfDoc : dr!pn_numdoc = lNumdoc : dr!pn_datdoc = DataONull(strDatdoc)
         dr!pn_codccos = nCodCcos : dr!pn_escomp = nEscompCorr
         ' An empty row description falls back to the header description, and an empty header
         ' description to the causale's.
         If NTSCStr(dr!pn_descr).Trim = "" Then dr!pn_descr = If(strDescr.Trim = "", NTSCStr(dttTabcauc.Rows(0)!tb_descauc), strDescr)
      Next
      If Not bNoRiempiControp Then RiempiControp(dt)
      Return dt
   End Function

   Protected Sub AggiungiRigaGenerata(ByVal dt As DataTable, ByVal nConto As Integer, ByVal strDarave As String, ByVal dImp As Decimal, ByVal dVal As Decimal,
                                      ByVal nCsriga As Integer, ByVal strDescr As String)
      ' A zero amount adds no row. A negative amount flips the side: -50 in debit becomes 50 in
      ' credit, with the currency amount flipped the same way.
      If dImp = 0 Then Return
      If dImp < 0 Then dImp = -dImp : dVal = -dVal : strDarave = If(strDarave = "D", "A", "D")
      Dim dr As DataRow = dt.NewRow
      dr!pn_conto = nConto : dr!xx_conto = DescrConto(nConto) : dr!pn_csriga = nCsriga : dr!pn_descr = strDescr
      dr!pn_codvalu = nValuta : dr!pn_cambio = dCambio
      ImpostaImporto(dr, strDarave, dImp, dVal)
      dt.Rows.Add(dr)
   End Sub

   Protected Shared Sub ImpostaImporto(ByVal dr As DataRow, ByVal strDarave As String, ByVal dImp As Decimal, ByVal dVal As Decimal)
      dr!pn_darave = strDarave
      ' pn_importo and pn_impval are signed, positive in debit and negative in credit. For
      ' example, "A" with 100 gives avere 100, dare 0 and importo -100.
      dr!pn_dare = If(strDarave = "D", dImp, 0D) : dr!pn_avere = If(strDarave = "D", 0D, dImp)
      dr!pn_dareval = If(strDarave = "D", dVal, 0D) : dr!pn_avereval = If(strDarave = "D", 0D, dVal)
      dr!pn_importo = If(strDarave = "D", dImp, -dImp) : dr!pn_impval = If(strDarave = "D", dVal, -dVal)
      dr!xx_importoda = dImp : dr!xx_impvalda = dVal
   End Sub

   ''' <summary>Rows without a contra account get the header account (VAT) or the first account on the other side.</summary>
   Protected Sub RiempiControp(ByVal dt As DataTable)
      ' Rows that already have a contra account keep it. On a VAT registration, every row except
      ' the customer/supplier one gets lContoCF. Otherwise a row gets the first account on the
      ' opposite side in pn_riga order, or 0 when there is none.
      For Each dr As DataRow In dt.Rows
         If NTSCInt(dr!pn_controp) <> 0 Then Continue For
         Dim nControp As Integer = 0
         If bRegistrazIva And NTSCInt(dr!pn_conto) <> lContoCF Then
            nControp = lContoCF
         Else
            Dim drAltro() As DataRow = dt.Select("pn_conto <> 0 AND pn_darave <> '" & NTSCStr(dr!pn_darave) & "'", "pn_riga")
            If drAltro.Length > 0 Then nControp = NTSCInt(drAltro(0)!pn_conto)
         End If
         dr!pn_controp = nControp
      Next
   End Sub

   ''' <summary>Writes ("N", "U") or deletes ("D") the registration in one transaction.</summary>
   Public Function Salva(ByVal strTipoAgg As String) As Boolean
      ' The delete uses the original date, so a registration whose date was changed is removed
      ' under its old key.
      Dim dtOrig As Date = NTSCDate(strDatregOrig)
      oApp.BeginTrans()
      Try
         ' The earliest insertion time is carried over, so an update keeps pn_dtins. When the
         ' lookup gives Nothing, the current time is used.
         Dim dtIns As Object = oApp.DbScalar("SELECT MIN(pn_dtins) FROM PRINOT WHERE codditt = @p0 AND date(pn_datreg) = date(@p1) AND pn_numreg = @p2", strDitta, dtOrig, lNumeroReg)
         ' All four tables are deleted under the old key first. An update is therefore a delete
         ' followed by a full insert, while a delete stops after this step.
         For Each strTab As String In {"PRINOT|pn", "MOVIVA|mi", "PNNOTE|py", "INCIVADIFF|id"}
            Dim s() As String = strTab.Split("|"c)
            oApp.DbExec("DELETE FROM " & s(0) & " WHERE codditt = @p0 AND date(" & s(1) & "_datreg) = date(@p1) AND " & s(1) & "_numreg = @p2", strDitta, dtOrig, lNumeroReg)
         Next
         If strTipoAgg = "D" Then
            ' The rows are already gone inside this transaction, so UltimoProtocollo computes the
            ' counters from the remaining registrations.
            AggiornaNumProt(nRegiva1Orig, strTregiva1, strAlfpro1Orig, nAnnoIvaOrig)
            AggiornaNumProt(nRegiva2Orig, strTregiva2, strAlfpro2Orig, nAnnoIvaOrig)
         Else
            If bRegistrazIva And strTipoAgg = "N" Then
               ' Unforced protocols of a new VAT registration are taken here, inside the
               ' transaction, right before the rows are written.
               If Not bForzaProt1 And strTregiva1.Trim <> "" And nRegiva1 <> 0 Then nNumpro1 = RitornaNumPro(strTregiva1, strAlfpro1, nRegiva1, 1)
               If Not bForzaProt2 And strTregiva2.Trim <> "" And nRegiva2 <> 0 Then nNumpro2 = RitornaNumPro(strTregiva2, strAlfpro2, nRegiva2, 2)
            End If
            Dim dtDat As Date = NTSCDate(strDatreg)
            ' Header values repeated on every PRINOT row. Protocols and the VAT year are written
            ' only on VAT registrations, and 0 otherwise; the VAT year is the year of the
            ' registration date.
            Dim oTesta As New Dictionary(Of String, Object) From {
               {"codditt", strDitta}, {"pn_datreg", dtDat}, {"pn_numreg", lNumeroReg}, {"pn_integr", strPnint},
               {"pn_tregiva1", strTregiva1}, {"pn_regiva1", nRegiva1}, {"pn_alfpro1", strAlfpro1}, {"pn_numpro1", If(bRegistrazIva, nNumpro1, 0)},
               {"pn_tregiva2", strTregiva2}, {"pn_regiva2", nRegiva2}, {"pn_alfpro2", strAlfpro2}, {"pn_numpro2", If(bRegistrazIva, nNumpro2, 0)},
               {"pn_annoiva", If(bRegistrazIva, dtDat.Year, 0)}, {"pn_anndic", nAnnDic}, {"pn_numdic", lNumDic},
               {"pn_opnome", oApp.User.Nome}, {"pn_dtins", If(dtIns, CObj(Date.Now))}, {"pn_dtmod", Date.Now}}
            For Each dr As DataRow In CostruisciRighe(False).Rows
               ' In Inserisci, the oTesta values win over grid columns with the same name.
               Inserisci("PRINOT", "pn_", dr, oTesta)
            Next
            ' The VAT rows are renumbered from 1, and the new mi_riga is written back into
            ' dsPrin's rows too.
            Dim n As Integer = 0
            For Each dr As DataRow In RigheIva()
               n += 1
               dr!mi_riga = n
               Inserisci("MOVIVA", "mi_", dr, New Dictionary(Of String, Object) From {{"codditt", strDitta}, {"mi_datreg", dtDat}, {"mi_numreg", lNumeroReg}})
            Next
            For Each dr As DataRow In dsPrin.Tables("PNNOTE").Rows
               If dr.RowState = DataRowState.Deleted Then Continue For
               ' Only the columns whose name starts with "py_note" are taken from the row, besides
               ' the three key values. Deleted rows are skipped, because a deleted DataRow cannot
               ' be read.
               Inserisci("PNNOTE", "py_note", dr, New Dictionary(Of String, Object) From {{"codditt", strDitta}, {"py_datreg", dtDat}, {"py_numreg", lNumeroReg}})
            Next
            For Each dr As DataRow In dsPrin.Tables("INCIVADIFF").Rows
               If dr.RowState <> DataRowState.Deleted Then Inserisci("INCIVADIFF", "id_", dr, New Dictionary(Of String, Object) From {{"codditt", strDitta}, {"id_datreg", dtDat}, {"id_numreg", lNumeroReg}})
            Next
            ' The counters of the current registers are updated. On an update, those of the
            ' original registers are updated too, so a protocol moved elsewhere no longer holds
            ' the old counter up.
            If bRegistrazIva Then
               AggiornaNumProt(nRegiva1, strTregiva1, strAlfpro1, dtDat.Year)
               AggiornaNumProt(nRegiva2, strTregiva2, strAlfpro2, dtDat.Year)
               If strTipoAgg = "U" Then
                  AggiornaNumProt(nRegiva1Orig, strTregiva1, strAlfpro1Orig, nAnnoIvaOrig)
                  AggiornaNumProt(nRegiva2Orig, strTregiva2, strAlfpro2Orig, nAnnoIvaOrig)
               End If
            End If
         End If
         ' The linked areas write inside the same transaction, after the main rows, with the
         ' original date to find what they had stored.
         SalvaScadenze(strTipoAgg, dtOrig) : SalvaRitenute(strTipoAgg, dtOrig) : SalvaCespiti(strTipoAgg, dtOrig)
         ' The reservation is released on every successful save, delete included.
         oApp.DbExec("DELETE FROM TABREGB WHERE codditt = @p0 AND tb_anno = @p1 AND tb_numreg = @p2", strDitta, nEscompCorr, lNumeroReg)
         oApp.CommitTrans()
      Catch
         ' Any exception undoes the deletions and the inserts together and is rethrown.
         ' PrinIsChanged then keeps its value.
         oApp.RollbackTrans()
         Throw
      End Try
      PrinIsChanged = False
      Return True
   End Function

   ''' <summary>Inserts a row: the fixed values of oFissi, then every column of dr whose name starts with strPrefisso.</summary>
   Protected Sub Inserisci(ByVal strTab As String, ByVal strPrefisso As String, ByVal dr As DataRow, ByVal oFissi As Dictionary(Of String, Object))
      ' oFissi is copied, so the caller's dictionary is not changed. Its entries go first and are
      ' never overwritten by row columns; the prefix match ignores case.
      Dim oVal As New Dictionary(Of String, Object)(oFissi)
      For Each col As DataColumn In dr.Table.Columns
         If col.ColumnName.StartsWith(strPrefisso, StringComparison.OrdinalIgnoreCase) And Not oVal.ContainsKey(col.ColumnName) Then oVal(col.ColumnName) = dr(col)
      Next
      Dim oPar As New List(Of Object)
      For Each o As Object In oVal.Values
         ' Decimal values are passed as Double; all other values go through unchanged.
         oPar.Add(If(TypeOf o Is Decimal, CObj(CDbl(o)), o))
      Next
      ' The parameters are named @p0… in the order of the keys: three keys give "(a, b, c) VALUES
      ' (@p0, @p1, @p2)".
      Dim strPar As String = String.Join(", ", Enumerable.Range(0, oPar.Count).Select(Function(i) "@p" & i))
      oApp.DbExec("INSERT INTO " & strTab & " (" & String.Join(", ", oVal.Keys) & ") VALUES (" & strPar & ")", oPar.ToArray)
   End Sub

   ''' <summary>The last protocol of a register, series and year becomes the highest one stored.</summary>
   Protected Sub AggiornaNumProt(ByVal nRegiva As Integer, ByVal strTregiva As String, ByVal strAlfpro As String, ByVal nAnno As Integer)
      ' Without a register, register type or year there is no counter, so nothing is written.
      If nRegiva = 0 Or strTregiva.Trim = "" Or nAnno = 0 Then Return
      Dim nMax As Integer = UltimoProtocollo(strTregiva, nRegiva, strAlfpro, nAnno)
      ' Deleting and reinserting replaces the counter row, so at most one row exists per company,
      ' type, register, year and series.
      oApp.DbExec("DELETE FROM TABNUMP WHERE codditt = @p0 AND np_tregiva = @p1 AND np_regiva = @p2 AND np_anno = @p3 AND np_alfpro = @p4",
                  strDitta, strTregiva, nRegiva, nAnno, strAlfpro)
      oApp.DbExec("INSERT INTO TABNUMP (codditt, np_tregiva, np_regiva, np_anno, np_alfpro, np_ultimo) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                  strDitta, strTregiva, nRegiva, nAnno, strAlfpro, nMax)
   End Sub

   Protected Function UltimoProtocollo(ByVal strTregiva As String, ByVal nRegiva As Integer, ByVal strAlfpro As String, ByVal nAnno As Integer) As Integer
      ' Takes the highest protocol of that register and series, whether the number sits in the
      ' first or the second protocol slot of the stored rows.
      Return NTSCInt(oApp.DbScalar("SELECT MAX(n) FROM (SELECT MAX(pn_numpro1) AS n FROM PRINOT WHERE codditt = @p0 AND pn_annoiva = @p1 AND pn_tregiva1 = @p2 AND pn_regiva1 = @p3 AND pn_alfpro1 = @p4 " &
                                   "UNION ALL SELECT MAX(pn_numpro2) FROM PRINOT WHERE codditt = @p0 AND pn_annoiva = @p1 AND pn_tregiva2 = @p2 AND pn_regiva2 = @p3 AND pn_alfpro2 = @p4)",
                                   strDitta, nAnno, strTregiva, nRegiva, strAlfpro))
   End Function
#End Region

#Region "Ricerche"
   ''' <summary>
   ''' Existing registrations for the opening list (one line each, from its first row): "0" the last ones of the
   ''' user, "1" by registration date, "2" by date of insertion/change; optionally of a causale and an account.
   ''' </summary>
   Public Function GetDataGriFilt(ByVal strTipo As String, ByVal nCausale As Integer, ByVal nConto As Integer, ByVal strDataDa As String,
                                  ByVal strDataA As String, ByVal nMaxRow As Integer, ByRef dsFilt As DataSet) As Boolean
      Dim strWhere As String, strOrder As String
      ' "1" filters on registration date, "2" on the date of change, and any other value, "0"
      ' included, on the current user.
      Select Case NTSCStr(strTipo)
         Case "1" : strWhere = "date(p.pn_datreg) BETWEEN date(@p3) AND date(@p4)" : strOrder = "p.pn_datreg DESC, p.pn_numreg DESC"
         Case "2" : strWhere = "date(p.pn_dtmod) BETWEEN date(@p3) AND date(@p4)" : strOrder = "p.pn_dtmod DESC"
         Case Else : strWhere = "p.pn_opnome = @p5" : strOrder = "p.pn_dtmod DESC"
      End Select
      ' Each registration appears once, through its row with the lowest pn_riga. A causale or
      ' account of 0 means any. The account may appear on any row of the registration, and at most
      ' nMaxRow lines are returned.
      Dim dt As DataTable = oApp.DbQuery(
         "SELECT p.pn_datreg AS xpn_datreg, p.pn_numreg AS xpn_numreg, p.pn_causale AS xpn_causale, c.tb_descauc AS xxx_causale, p.pn_integr AS xpn_integr, " &
         "p.pn_conto AS xpn_conto, a.an_descr1 AS xxx_conto, p.pn_descr AS xpn_descr, p.pn_numdoc AS xpn_numdoc, p.pn_alfdoc AS xpn_alfdoc, p.pn_datdoc AS xpn_datdoc, " &
         "p.pn_dare AS xpn_dare, p.pn_avere AS xpn_avere, p.pn_annpar AS xpn_annpar, p.pn_alfpar AS xpn_alfpar, p.pn_numpar AS xpn_numpar, " &
         "p.pn_alfpro1 AS xpn_alfpro, p.pn_numpro1 AS xpn_numpro, p.pn_escomp AS xpn_escomp, p.pn_opnome AS xpn_opnome " &
         "FROM PRINOT p LEFT JOIN TABCAUC c ON c.codditt = p.codditt AND c.tb_codcauc = p.pn_causale " &
         "LEFT JOIN ANAGRA a ON a.codditt = p.codditt AND a.an_conto = p.pn_conto " &
         "WHERE p.codditt = @p0 AND p.pn_riga = (SELECT MIN(q.pn_riga) FROM PRINOT q WHERE q.codditt = p.codditt AND q.pn_datreg = p.pn_datreg AND q.pn_numreg = p.pn_numreg) " &
         "AND (@p1 = 0 OR p.pn_causale = @p1) AND (@p2 = 0 OR EXISTS (SELECT 1 FROM PRINOT r WHERE r.codditt = p.codditt AND r.pn_datreg = p.pn_datreg " &
         "AND r.pn_numreg = p.pn_numreg AND r.pn_conto = @p2)) AND " & strWhere & " ORDER BY " & strOrder & " LIMIT @p6",
         strDitta, nCausale, nConto, NTSCDate(strDataDa), NTSCDate(strDataA), oApp.User.Nome, nMaxRow)
      dt.TableName = "FILTRI"
      ' Any previous FILTRI table in the caller's DataSet is replaced, and a DataSet is created
      ' when the caller passes Nothing.
      If dsFilt Is Nothing Then dsFilt = New DataSet
      If dsFilt.Tables.Contains("FILTRI") Then dsFilt.Tables.Remove("FILTRI")
      dsFilt.Tables.Add(dt)
      Return True
   End Function

   ''' <summary>The registration that carries a VAT protocol (register 0 = any register of that type).</summary>
   Public Function TrovaNumregFromNumprot(ByVal strTiporeg As String, ByVal nRegiva As Integer, ByVal nAnnoIva As Integer, ByVal strSerie As String,
                                          ByVal nNumprot As Integer, ByRef strDatreg As String, ByRef nNumreg As Integer) As Boolean
      ' An empty series is searched as " ", as stored. With register 0 any register of the type
      ' matches, and the first row found gives the date and number.
      Dim dt As DataTable = oApp.DbQuery("SELECT pn_datreg, pn_numreg FROM PRINOT WHERE codditt = @p0 AND pn_annoiva = @p1 AND " &
                                         "((pn_tregiva1 = @p2 AND (@p3 = 0 OR pn_regiva1 = @p3) AND pn_alfpro1 = @p4 AND pn_numpro1 = @p5) OR " &
                                         "(pn_tregiva2 = @p2 AND (@p3 = 0 OR pn_regiva2 = @p3) AND pn_alfpro2 = @p4 AND pn_numpro2 = @p5)) ORDER BY pn_riga LIMIT 1",
                                         strDitta, nAnnoIva, strTiporeg, nRegiva, If(NTSCStr(strSerie) = "", " ", strSerie), nNumprot)
      If dt.Rows.Count = 0 Then Return False
      strDatreg = NTSCDate(dt.Rows(0)!pn_datreg).ToShortDateString
      nNumreg = NTSCInt(dt.Rows(0)!pn_numreg)
      Return True
   End Function

   ''' <summary>True, with its number, when an Intrastat movement still refers to the registration.</summary>
   Public Function GetIntrac(ByVal strDatreg As String, ByVal nNumreg As Integer, ByRef nNumregIntra As Integer) As Boolean
      ' The Intrastat movement is matched on registration date and number.
      Dim o As Object = oApp.DbScalar("SELECT mt_numint FROM MOVINTRA WHERE codditt = @p0 AND date(mt_datregpn) = date(@p1) AND mt_numregpn = @p2",
                                      strDitta, NTSCDate(strDatreg), nNumreg)
      If o Is Nothing Then Return False
      nNumregIntra = NTSCInt(o)
      Return True
   End Function

   ''' <summary>Balance (debit - credit) of an account over the stored registrations of the current exercise.</summary>
   Public Function CalcolaSaldoAttuale(ByVal nConto As Integer) As Decimal
      ' Sums only stored rows, not unsaved edits. With nEscompCorr = 0, every exercise counts.
      Return NTSCDec(oApp.DbScalar("SELECT SUM(pn_dare) - SUM(pn_avere) FROM PRINOT WHERE codditt = @p0 AND pn_conto = @p1 AND (@p2 = 0 OR pn_escomp = @p2)",
                                   strDitta, nConto, nEscompCorr))
   End Function

   Public Function IsSoggettoconDichiarazioni(ByVal nConto As Integer) As Boolean
      ' True when the account has any declaration, whatever its dates.
      Return oApp.DbScalar("SELECT di_numero FROM DICHINT WHERE codditt = @p0 AND di_conto = @p1 LIMIT 1", strDitta, nConto) IsNot Nothing
   End Function

   ''' <summary>Declarations of intent of the account valid at the registration date, in ds.Tables("DICHINT").</summary>
   Public Function GetDichint(ByRef ds As DataSet, ByVal nConto As Integer, ByVal strDatreg As String) As Boolean
      ' A declaration is valid when the date falls between its start and end dates, both
      ' inclusive. ds is replaced by a new DataSet on every call, and the result tells whether any
      ' declaration was found.
      Dim dt As DataTable = oApp.DbQuery("SELECT di_numero, di_anno, di_descr, di_dtinizio, di_dtfine, di_importo FROM DICHINT WHERE codditt = @p0 AND di_conto = @p1 " &
                                         "AND date(di_dtinizio) <= date(@p2) AND date(di_dtfine) >= date(@p2) ORDER BY di_anno, di_numero", strDitta, nConto, NTSCDate(strDatreg))
      dt.TableName = "DICHINT"
      ds = New DataSet
      ds.Tables.Add(dt)
      Return dt.Rows.Count > 0
   End Function
#End Region

End Class
