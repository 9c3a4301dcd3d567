''' <summary>Header of the registration: causale and its row sequence, VAT registers and protocols, document, account, currency.</summary>
Partial Public Class CLECGPRIN

#Region "Causale"
   Public Function edCausale_Validated(ByVal nCausale As Integer, ByRef strDescrCausale As String) As Boolean
      ' Both the option list and the code are wrapped in commas so that only whole entries match.
      ' For example, with the list "12,150", causale 15 looks for ",15," in ",12,150,", finds
      ' nothing and passes, while causale 150 is rejected.
      If ("," & strCausNotAllow & ",").Contains("," & nCausale.ToString & ",") Then
         Return Errore("La causale " & nCausale & " non è ammessa in questo programma (opzione CausaliNonAmmesse)")
      End If
      ' The True argument makes CaricaCausale also propose the causale's account, VAT registers
      ' and protocols, not just load its rules.
      If Not CaricaCausale(nCausale, True) Then Return Errore("Causale contabile " & nCausale & " inesistente")
      ' dttTabcauc was just replaced by CaricaCausale, so row 0 is the causale that was found.
      strDescrCausale = NTSCStr(dttTabcauc.Rows(0)!tb_descauc)
      PrinIsChanged = True
      Return True
   End Function

   ''' <summary>Loads the causale, its registers and its row sequence into CAUCSET; bNuova also proposes its defaults.</summary>
   Protected Function CaricaCausale(ByVal nCausale As Integer, ByVal bNuova As Boolean) As Boolean
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABCAUC WHERE codditt = @p0 AND tb_codcauc = @p1", strDitta, nCausale)
      ' When the causale is missing, nothing is assigned: dttTabcauc and every derived field keep
      ' the values of the previous causale.
      If dt.Rows.Count = 0 Then Return False
      dttTabcauc = dt
      With dt.Rows(0)
         ' These are the register types of the two VAT slots. An empty first type marks a
         ' registration without VAT, and bRegistrazIva records that.
         strTregiva1 = SerieOSpazio(!tb_tregiva1) : strTregiva2 = SerieOSpazio(!tb_tregiva2)
         bRegistrazIva = strTregiva1.Trim <> ""
         ' Any sign other than "A" counts as "D". The first VAT account takes the opposite sign of
         ' the customer/supplier account and the second takes the same sign; for example, segnocf
         ' "A" gives CF A, VAT1 D and VAT2 A.
         strSegnoContoCf = If(NTSCStr(!tb_segnocf) = "A", "A", "D")
         strSegnoContiva1 = If(strSegnoContoCf = "D", "A", "D")
         strSegnoContiva2 = strSegnoContoCf
         strTipoContoCf = SerieOSpazio(!tb_tipocf)
         ' An empty obbnpro defaults to "N", which ValidaRegistro reads as "no protocol required".
         ' obbndoc is "S" only when it is stored exactly as "S".
         strObbnpro = If(NTSCStr(!tb_obbnpro) = "", "N", NTSCStr(!tb_obbnpro))
         strObbndoc = If(NTSCStr(!tb_obbndoc) = "S", "S", "N")
         dTiporelProtNum = NTSCDec(!tb_tiporel1) : dTiporelProtNum2 = NTSCDec(!tb_tiporel2)
         strTipoDocIva = SerieOSpazio(!tb_tipodociva)
         nIvaDiff = NTSCInt(!tb_ivadiff)
         bSeqObbl = NTSCStr(!tb_seqobbl) = "S"
         ' bModDII holds only for VAT causali whose first register type is "V" or "A".
         bModDII = bRegistrazIva And (strTregiva1 = "V" Or strTregiva1 = "A")
         bAutoDoubleIvaSTD = True
         ' bAutoDoubleIva is off only for movement type "E", while the standard flag is set to
         ' True for every causale.
         bAutoDoubleIva = NTSCStr(!tb_tipmov) <> "E"
         lContoIVASplitPayment = NTSCInt(!tb_contosp)
         strContoIVASplitPayment = DescrConto(lContoIVASplitPayment)
         ' The account, registers and protocols are proposed only for a new causale. With bNuova
         ' False, the values already in the registration are kept.
         If bNuova Then
            lContoCF = NTSCInt(!tb_contocf)
            nRegiva1 = NTSCInt(!tb_regiva1) : nRegiva2 = NTSCInt(!tb_regiva2)
            ' LeggiRegistro runs before RitornaNumPro because it sets strAlfpro1 and strAlfpro2,
            ' the series that the protocol lookup receives.
            LeggiRegistro(1, nRegiva1) : LeggiRegistro(2, nRegiva2)
            nNumpro1 = RitornaNumPro(strTregiva1, strAlfpro1, nRegiva1, 1)
            nNumpro2 = RitornaNumPro(strTregiva2, strAlfpro2, nRegiva2, 2)
            If lContoCF <> 0 Then LeggiContoCF(lContoCF)
         End If
      End With
      ' This is the latest VAT settlement date among those flagged lq_f24 = 'S', kept as a short
      ' date string.
      strDtLiquidef = NTSCDate(oApp.DbScalar("SELECT MAX(lq_dtliq) FROM LIQIVA WHERE codditt = @p0 AND lq_f24 = 'S'", strDitta)).ToShortDateString
      ' Steps are read ordered by cs_riga, so their position in the array follows the causale's
      ' sequence.
      RiempiCaucset(oApp.DbQuery("SELECT * FROM CAUCSET WHERE codditt = @p0 AND cs_codcauc = @p1 ORDER BY cs_riga", strDitta, nCausale))
      Return True
   End Function

   ''' <summary>CAUCSET as the fixed array 0..MAXARRAYITEM+1 of the steps (cs_riga 0 after the last); nCsrigaCF is the customer/supplier step.</summary>
   Protected Sub RiempiCaucset(ByVal dtSteps As DataTable)
      ' The table is cleared and refilled with exactly MAXARRAYITEM+2 rows, whatever the number of
      ' steps, so callers can index it as a fixed array.
      Dim dtCs As DataTable = dsPrin.Tables("CAUCSET")
      dtCs.Clear()
      nCsrigaCF = 0
      For i As Integer = 0 To MAXARRAYITEM + 1
         Dim dr As DataRow = dtCs.NewRow
         ' At most MAXARRAYITEM+1 steps are copied, and the last index MAXARRAYITEM+1 is always a
         ' blank row. For example, with 3 steps, positions 0 to 2 hold them and the rest stay
         ' blank; with dtSteps Nothing, every row is blank.
         If dtSteps IsNot Nothing AndAlso i < dtSteps.Rows.Count And i <= MAXARRAYITEM Then
            CopiaRiga(dtSteps.Rows(i), dr)
            ' Because 0 doubles as "none found", the first flagged step normally wins. The
            ' exception is a flagged step at position 0: a later flagged step then replaces it.
            If NTSCStr(dr!cs_clifor) = "S" And nCsrigaCF = 0 Then nCsrigaCF = i
         End If
         dtCs.Rows.Add(dr)
      Next
      ' AcceptChanges leaves every rebuilt row Unchanged, so the refill itself is not a pending
      ' edit of the dataset.
      dtCs.AcceptChanges()
   End Sub

   ''' <summary>The CAUCSET row of a step (Nothing when the step is not in the sequence).</summary>
   Protected Function StepCausale(ByVal nCsriga As Integer) As DataRow
      ' Zero or negative step numbers return Nothing without scanning the table.
      If nCsriga <= 0 Then Return Nothing
      ' The search matches the cs_riga value, not the array position, and returns the first row
      ' that matches.
      For Each dr As DataRow In dsPrin.Tables("CAUCSET").Rows
         If NTSCInt(dr!cs_riga) = nCsriga Then Return dr
      Next
      Return Nothing
   End Function
#End Region

#Region "Registri IVA e protocolli"
   ''' <summary>Reads VAT register nRegiva of the causale's type for register slot 1 or 2: its VAT accounts and default series.</summary>
   Protected Function LeggiRegistro(ByVal nSlot As Integer, ByVal nRegiva As Integer) As DataRow
      ' The register type comes from the causale's slot, so the same number can name different
      ' registers in slot 1 and slot 2.
      Dim strTregiva As String = If(nSlot = 1, strTregiva1, strTregiva2)
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM TABREGI WHERE codditt = @p0 AND tb_tregiva = @p1 AND tb_regiva = @p2", strDitta, strTregiva, nRegiva)
      ' When the register is not found, none of the slot's fields are touched.
      If dt.Rows.Count = 0 Then Return Nothing
      Dim dr As DataRow = dt.Rows(0)
      If nSlot = 1 Then
         lContoIva1 = NTSCInt(dr!tb_contoiva)
         ' Slot 1's current VAT account is tb_contoind when that is set, otherwise the register's
         ' VAT account. Slot 2 always uses the register's VAT account.
         lCurContiva1 = If(NTSCInt(dr!tb_contoind) <> 0, NTSCInt(dr!tb_contoind), lContoIva1)
         ' The register's default series replaces the current one for a new registration, or when
         ' an opened registration moves to a register other than its original. Rereading an opened
         ' registration's own register therefore keeps its series.
         If Not bOpen Or nRegiva <> nRegiva1Orig Then strAlfpro1 = SerieOSpazio(dr!tb_alfpro)
      Else
         lContoIva2 = NTSCInt(dr!tb_contoiva)
         lCurContiva2 = lContoIva2
         strDesCurContiva2 = DescrConto(lCurContiva2)
         If Not bOpen Or nRegiva <> nRegiva2Orig Then strAlfpro2 = SerieOSpazio(dr!tb_alfpro)
      End If
      Return dr
   End Function

   Public Function edRegiva1_Validated(ByVal nRegiva As Integer, ByVal nAnno As Integer, ByRef strDesAttivita As String, ByRef bNoProtocollo As Boolean,
                                       ByRef bDisabilita As Boolean) As Boolean
      Return ValidaRegistro(1, nRegiva, strDesAttivita, bNoProtocollo, bDisabilita)
   End Function

   Public Function edRegiva2_Validated(ByVal nRegiva As Integer, ByVal nAnno As Integer, ByRef strDesAttivita As String, ByRef bNoProtocollo As Boolean,
                                       ByRef bDisabilita As Boolean) As Boolean
      Return ValidaRegistro(2, nRegiva, strDesAttivita, bNoProtocollo, bDisabilita)
   End Function

   Protected Function ValidaRegistro(ByVal nSlot As Integer, ByVal nRegiva As Integer, ByRef strDesAttivita As String, ByRef bNoProtocollo As Boolean,
                                     ByRef bDisabilita As Boolean) As Boolean
      ' Without a VAT causale (none chosen yet, or one without this register) there is no register to check.
      If NTSCStr(If(nSlot = 1, strTregiva1, strTregiva2)).Trim = "" Then Return True
      ' Reading the register also refreshes the slot's VAT accounts and series as a side effect.
      Dim dr As DataRow = LeggiRegistro(nSlot, nRegiva)
      If dr Is Nothing Then
         Return Errore("Registro IVA " & nRegiva & " (" & If(nSlot = 1, strTregiva1, strTregiva2) & ") inesistente")
      End If
      ' The register number is stored only after the register has been found.
      If nSlot = 1 Then nRegiva1 = nRegiva Else nRegiva2 = nRegiva
      For Each drIva As DataRow In dsPrin.Tables("MOVIVA").Rows
         ' Only slot 1 does this: VAT rows that are not deleted and still have no account receive
         ' the first register's VAT account. The Deleted test comes first because reading a field
         ' of a deleted DataRow throws.
         If nSlot = 1 And drIva.RowState <> DataRowState.Deleted AndAlso NTSCInt(drIva!mi_conto) = 0 Then drIva!mi_conto = lContoIva1
      Next
      strDesAttivita = NTSCStr(dr!tb_desatti)
      ' No protocol is required when the register has noprot "S" or the causale's obbnpro is "N".
      bNoProtocollo = NTSCStr(dr!tb_noprot) = "S" Or strObbnpro = "N"
      ' The register fields are reported as locked once the registration was opened or already has
      ' VAT rows.
      bDisabilita = bOpen Or dsPrin.Tables("MOVIVA").Rows.Count > 0
      Return True
   End Function

   ''' <summary>
   ''' Next protocol of a register, series and year (year of the registration date); the registration's own protocol
   ''' while an opened registration keeps its register and series.
   ''' </summary>
   Public Function RitornaNumPro(ByVal strTregiva As String, ByVal strAlfpro As String, ByVal nRegiva As Integer, ByVal nProt As Integer) As Integer
      ' An empty register type or register number 0 gives protocol 0.
      If NTSCStr(strTregiva).Trim = "" Or nRegiva = 0 Then Return 0
      strAlfpro = SerieOSpazio(strAlfpro)
      Dim nAnno As Integer = NTSCDate(strDatreg).Year
      ' An opened registration that is still in its original VAT year keeps its own protocol while
      ' slot, register and series are unchanged. For example, an entry opened with register 1,
      ' series blank and protocol 57 gets 57 back instead of a new number.
      If bOpen And nAnno = nAnnoIvaOrig Then
         If nProt = 1 And nRegiva = nRegiva1Orig And strAlfpro = strAlfpro1Orig And nNumpro1Orig <> 0 Then Return nNumpro1Orig
         If nProt = 2 And nRegiva = nRegiva2Orig And strAlfpro = strAlfpro2Orig And nNumpro2Orig <> 0 Then Return nNumpro2Orig
      End If
      Dim nUlt As Integer = NTSCInt(oApp.DbScalar("SELECT np_ultimo FROM TABNUMP WHERE codditt = @p0 AND np_tregiva = @p1 AND np_regiva = @p2 AND np_anno = @p3 AND np_alfpro = @p4",
                                                  strDitta, strTregiva, nRegiva, nAnno, strAlfpro))
      ' The result is one past the larger of the numbering-table value and UltimoProtocollo, so a
      ' lagging source cannot cause a reuse. For example, table 40 and last used 42 give 43.
      Return Math.Max(nUlt, UltimoProtocollo(strTregiva, nRegiva, strAlfpro, nAnno)) + 1
   End Function

   Public Sub edAlfpro1_Validated(ByVal strAlfpro As String)
      strAlfpro1 = SerieOSpazio(strAlfpro)
      ' Changing the series proposes a fresh protocol for that series, replacing any number typed
      ' before.
      nNumpro1 = RitornaNumPro(strTregiva1, strAlfpro1, nRegiva1, 1)
      PrinIsChanged = True
   End Sub

   Public Sub edAlfpro2_Validated(ByVal strAlfpro As String)
      strAlfpro2 = SerieOSpazio(strAlfpro)
      nNumpro2 = RitornaNumPro(strTregiva2, strAlfpro2, nRegiva2, 2)
      PrinIsChanged = True
   End Sub

   Public Sub edNumpro1_Validated(ByVal nNumpro As Integer, ByVal nNumproOld As Integer)
      nNumpro1 = nNumpro
      ' The number is always stored, but only a real change marks the registration as modified.
      If nNumpro <> nNumproOld Then PrinIsChanged = True
      ' A protocol already in use only triggers a warning; the typed number is kept.
      If ProtocolloUsato(strTregiva1, nRegiva1, strAlfpro1, nNumpro, 1) Then oApp.MsgBoxInfo("Attenzione: il protocollo " & nNumpro & " è già utilizzato da un'altra registrazione")
   End Sub

   Public Sub edNumpro2_Validated(ByVal nNumpro As Integer, ByVal nNumproOld As Integer)
      nNumpro2 = nNumpro
      If nNumpro <> nNumproOld Then PrinIsChanged = True
      If ProtocolloUsato(strTregiva2, nRegiva2, strAlfpro2, nNumpro, 2) Then oApp.MsgBoxInfo("Attenzione: il protocollo " & nNumpro & " è già utilizzato da un'altra registrazione")
   End Sub

   ''' <summary>Proposed VAT competence date: the document date for purchases received in the same month, else the registration date.</summary>
   Public Function CalcolaDtcomiva() As String
      Dim dtReg As Date = NTSCDate(strDatreg), dtDoc As Date = NTSCDate(strDatdoc)
      ' The document date is chosen only for register types "A" or "T" when it is set (not
      ' dtMinima), not after the registration date, and in the same month and year. For example,
      ' registration 15/03 with document 02/03 gives 02/03, while document 28/02 gives 15/03.
      strDtcomiva = If((strTregiva1 = "A" Or strTregiva1 = "T") And dtDoc <> dtMinima And dtDoc <= dtReg And dtDoc.Year = dtReg.Year And dtDoc.Month = dtReg.Month,
                       dtDoc, dtReg).ToShortDateString
      Return strDtcomiva
   End Function
#End Region

#Region "Documento e conto"
   Public Sub edAlfdoc_Validated(ByVal strAlfdoc As String, ByVal bChange As Boolean, ByRef nCol As Integer)
      strAlfDoc = SerieOSpazio(strAlfdoc)
      ' nCol is always handed back as 0.
      nCol = 0
      PrinIsChanged = True
   End Sub

   Public Sub edNumdoc_Validated(ByVal lNumdoc As Integer, ByVal bChange As Boolean)
      ' A different document number clears bConfnumdoc, so an earlier confirmation does not carry
      ' over to the new number.
      If lNumdoc <> Me.lNumdoc Then bConfnumdoc = False
      Me.lNumdoc = lNumdoc
      PrinIsChanged = True
   End Sub

   Public Sub edDatdoc_Validated(ByVal strDatdoc As String, ByVal bChange As Boolean)
      ' Empty input stays empty; any other input is normalised to a short date string.
      Me.strDatdoc = If(NTSCStr(strDatdoc).Trim = "", "", NTSCDate(strDatdoc).ToShortDateString)
      PrinIsChanged = True
      ' A document date later than the registration date only triggers a warning; the date is
      ' still accepted.
      If Me.strDatdoc <> "" AndAlso NTSCDate(Me.strDatdoc) > NTSCDate(strDatreg) Then
         oApp.MsgBoxInfo("Attenzione: la data documento è successiva alla data di registrazione")
      End If
   End Sub

   Public Function edAlfapar_Validated(ByVal strAlfpar As String) As Boolean
      Me.strAlfpar = SerieOSpazio(strAlfpar)
      Return True
   End Function

   Public Function edAnnpar_Validated(ByVal nAnnpar As Integer) As Boolean
      ' Year 0 means "no year" and is accepted; any other year must be between 1900 and 2099.
      If nAnnpar <> 0 And (nAnnpar < 1900 Or nAnnpar > 2099) Then Return Errore("Anno partita non valido")
      Me.nAnnpar = nAnnpar
      Return True
   End Function

   Public Function edNumpar_Validated(ByVal lNumpar As Integer) As Boolean
      If lNumpar < 0 Then Return Errore("Numero partita non valido")
      Me.lNumpar = lNumpar
      Return True
   End Function

   ''' <summary>Next free open-item number of a series and year.</summary>
   Public Function GetNumPart(ByVal strAlfpar As String, ByVal strAnnpar As String) As Integer
      ' The highest number saved in PRINOT for the year and series is raised by the in-memory
      ' PRINOT rows, so unsaved rows of this registration count too. For example, saved maximum 10
      ' and in-memory 12 give 13.
      Dim nMax As Integer = NTSCInt(oApp.DbScalar("SELECT MAX(pn_numpar) FROM PRINOT WHERE codditt = @p0 AND pn_annpar = @p1 AND pn_alfpar = @p2",
                                                  strDitta, NTSCInt(strAnnpar), SerieOSpazio(strAlfpar)))
      ' The series goes through CStrSQL so it is quoted inside the DataTable filter expression.
      For Each dr As DataRow In dsPrin.Tables("PRINOT").Select("pn_annpar = " & NTSCInt(strAnnpar) & " AND pn_alfpar = " & CStrSQL(SerieOSpazio(strAlfpar)))
         nMax = Math.Max(nMax, NTSCInt(dr!pn_numpar))
      Next
      Return nMax + 1
   End Function

   ''' <summary>Validates the customer/supplier account of the header against the causale and returns its label, notes, payment and bank.</summary>
   Public Function edConto_Validated(ByVal strConto As String, ByRef strDescrEstesa As String, ByRef strNote As String, ByRef nCodpag As Integer,
                                     ByRef nCodbanc As Integer) As Boolean
      Dim nConto As Integer = NTSCInt(strConto)
      ' Account 0 clears the header account and its label and is always accepted.
      If nConto = 0 Then
         lContoCF = 0 : strContoCF = "" : strDescrEstesa = ""
         Return True
      End If
      Dim dr As DataRow = LeggiConto(nConto)
      If dr Is Nothing Then Return Errore("Conto " & nConto & " inesistente")
      Dim strTipo As String = NTSCStr(dr!an_tipo)
      ' The type check applies only when the causale specifies an account type.
      If strTipoContoCf.Trim <> "" And strTipo <> strTipoContoCf Then
         Return Errore("Il conto " & nConto & " non è un " & If(strTipoContoCf = "C", "cliente", If(strTipoContoCf = "F", "fornitore", "sottoconto")) & " come richiesto dalla causale")
      End If
      If nConto <> lContoCF Then PrinIsChanged = True
      lContoCF = nConto
      LeggiContoCF(nConto)
      ' Subaccounts ("S") show only their first description. Other accounts join name, address,
      ' postcode, city, province, VAT number and tax code with " - ".
      strDescrEstesa = If(strTipo = "S", NTSCStr(dr!an_descr1), NTSCStr(dr!an_descr1) & " " & NTSCStr(dr!an_descr2) & " - " & NTSCStr(dr!an_indir) & " - " &
                          NTSCStr(dr!an_cap) & " " & NTSCStr(dr!an_citta) & " " & NTSCStr(dr!an_prov) & " - " & NTSCStr(dr!an_pariva) & " - " & NTSCStr(dr!an_codfis))
      strNote = NTSCStr(dr!an_note)
      nCodpag = NTSCInt(dr!an_codpag)
      nCodbanc = NTSCInt(dr!an_codbanc)
      Return True
   End Function

   Protected Sub LeggiContoCF(ByVal nConto As Integer)
      Dim dr As DataRow = LeggiConto(nConto)
      If dr Is Nothing Then Return
      strContoCF = NTSCStr(dr!an_descr1)
      strTipsogContoCf = SerieOSpazio(dr!an_tipsog)
      strScadenCF = If(NTSCStr(dr!an_scadenz) = "S", "S", "N")
   End Sub

   ''' <summary>On leaving the header account, rows without a contra account take it (unless NoRiempiControp).</summary>
   Public Sub edConto_Leave(ByVal strConto As String)
      ' Nothing is filled when the option is set, the registration has no VAT, or the account is 0
      ' or does not exist.
      If bNoRiempiControp Or Not bRegistrazIva Or NTSCInt(strConto) = 0 Or LeggiConto(NTSCInt(strConto)) Is Nothing Then Return
      ' Only rows with pn_riga > 0 and no contra account receive it, excluding rows posted to the
      ' header account itself. Existing contra accounts are therefore never overwritten.
      For Each dr As DataRow In dsPrin.Tables("PRINOT").Select("pn_riga > 0 AND pn_controp = 0 AND pn_conto <> " & NTSCInt(strConto))
         dr!pn_controp = NTSCInt(strConto)
         dr!xx_descontrop = DescrConto(NTSCInt(strConto))
      Next
   End Sub

   Protected Function LeggiConto(ByVal nConto As Integer) As DataRow
      ' Account 0 returns Nothing without querying.
      If nConto = 0 Then Return Nothing
      Dim dt As DataTable = oApp.DbQuery("SELECT * FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, nConto)
      Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
   End Function

   Protected Function DescrConto(ByVal nConto As Integer) As String
      If nConto = 0 Then Return ""
      Return NTSCStr(oApp.DbScalar("SELECT an_descr1 FROM ANAGRA WHERE codditt = @p0 AND an_conto = @p1", strDitta, nConto))
   End Function

   Public Function edTotdoc_Validated(ByVal dTotDoc As Decimal) As Boolean
      If dTotDoc < 0 Then Return Errore("Il totale documento non può essere negativo")
      If dTotDoc <> Me.dTotDoc Then PrinIsChanged = True
      Me.dTotDoc = dTotDoc
      ' The currency total follows only when both a currency and a rate are set. For example,
      ' total 100 at rate 1.1 gives 110, rounded to the currency's decimals and sent as a
      ' TOTALDOCV: event.
      If nValuta <> 0 And dCambio <> 0 Then
         dTotdocval = ArrDblEcc(dTotDoc * dCambio, TrovaNdec(nValuta))
         ThrowRemoteEvent("TOTALDOCV:" & dTotdocval.ToString)
      End If
      Return True
   End Function

   Public Function edTotdocv_Validated(ByVal dTotDocVal As Decimal) As Boolean
      If dTotDocVal < 0 Then Return Errore("Il totale documento in valuta non può essere negativo")
      If dTotDocVal <> dTotdocval Then PrinIsChanged = True
      dTotdocval = dTotDocVal
      ' This is the reverse of the conversion above: the currency total divided by the rate,
      ' rounded to company decimals. For example, 110 / 1.1 gives 100, sent as a TOTALEDOC: event.
      If dCambio <> 0 Then
         dTotDoc = ArrDblEcc(dTotDocVal / dCambio, oApp.NDecImporti)
         ThrowRemoteEvent("TOTALEDOC:" & dTotDoc.ToString)
      End If
      Return True
   End Function
#End Region

#Region "Valuta"
   Public Function TrovaNdec(ByVal nValuta As Integer) As Integer
      Dim o As Object = oApp.DbScalar("SELECT tb_ndec FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDitta, nValuta)
      ' An unknown currency falls back to the company's amount decimals.
      Return If(o Is Nothing, oApp.NDecImporti, NTSCInt(o))
   End Function

   Public Function edValuta_Validated(ByVal nValuta As Integer, ByRef strDescrValuta As String) As Boolean
      strDescrValuta = ""
      If nValuta <> 0 Then
         Dim o As Object = oApp.DbScalar("SELECT tb_desvalu FROM TABVALU WHERE codditt = @p0 AND tb_codvalu = @p1", strDitta, nValuta)
         If o Is Nothing Then Return Errore("Valuta " & nValuta & " inesistente")
         strDescrValuta = NTSCStr(o)
      End If
      ' A currency set while the registration is being opened (bInApri) does not count as a
      ' change.
      If nValuta <> Me.nValuta And Not bInApri Then PrinIsChanged = True
      Me.nValuta = nValuta
      ' Removing the currency also clears the rate and the currency total; both assignments are
      ' inside the single-line If.
      If nValuta = 0 Then dCambio = 0 : dTotdocval = 0
      Return True
   End Function

   ''' <summary>Exchange rate of a currency in force at a date (units of currency per unit of the company's currency); 0 if none.</summary>
   Public Function CercaCambioDiOggi(ByVal nValuta As Integer, ByVal strData As String) As Decimal
      If nValuta = 0 Then Return 0
      ' This takes the most recent rate dated on or before strData, comparing dates only.
      Return NTSCDec(oApp.DbScalar("SELECT tb_cambio FROM TABCAMB WHERE codditt = @p0 AND tb_codvalu = @p1 AND date(tb_datcamb) <= date(@p2) ORDER BY tb_datcamb DESC LIMIT 1",
                                   strDitta, nValuta, NTSCDate(strData)))
   End Function

   ''' <summary>A currency amount in the company's currency (dCambio 0 = the rate in force at dtData).</summary>
   Public Function ConvImpValuta(ByVal dImpVal As Decimal, ByVal nValuta As Integer, ByVal dtData As Date, ByRef dCambio As Decimal,
                                 ByRef bCambioNonTrovato As Boolean) As Decimal
      If nValuta = 0 Then Return dImpVal
      ' dCambio is ByRef, so when it is 0 the rate found is written back to the caller.
      If dCambio = 0 Then dCambio = CercaCambioDiOggi(nValuta, dtData.ToShortDateString)
      bCambioNonTrovato = dCambio = 0
      ' When no rate exists, the function returns 0 and flags bCambioNonTrovato. Otherwise, for
      ' example, 110 at rate 1.1 gives 100.
      If bCambioNonTrovato Then Return 0
      Return ArrDblEcc(dImpVal / dCambio, oApp.NDecImporti)
   End Function

   Public Function edCambio_Validated(ByVal nValuta As Integer, ByVal dCambio As Decimal, ByVal strData As String, ByRef dTotDoc As Decimal,
                                      ByVal dTotDocVal As Decimal) As Boolean
      If dCambio <= 0 Then Return Errore("Il cambio deve essere maggiore di zero")
      Dim dUfficiale As Decimal = CercaCambioDiOggi(nValuta, strData)
      ' The deviation is measured relative to the rate in force. For example, in force 1.10 and
      ' typed 1.25 gives about 0.136, which is over 0.1, so the user is asked; answering No
      ' returns False without storing the rate.
      If dUfficiale <> 0 AndAlso Math.Abs(dCambio - dUfficiale) / dUfficiale > 0.1D Then
         If oApp.MsgBoxInfoYesNo_DefNo("Il cambio " & dCambio & " si scosta di oltre il 10% da quello in vigore al " & strData & " (" & dUfficiale & "): confermi?") = DialogResult.No Then Return False
      End If
      Me.dCambio = dCambio
      ' The company total is recomputed only from a non-zero currency total, and it is both
      ' returned through dTotDoc and stored.
      If dTotDocVal <> 0 Then
         dTotDoc = ArrDblEcc(dTotDocVal / dCambio, oApp.NDecImporti)
         Me.dTotDoc = dTotDoc
      End If
      PrinIsChanged = True
      Return True
   End Function
#End Region

End Class
