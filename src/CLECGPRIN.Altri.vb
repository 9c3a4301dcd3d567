''' <summary>
''' Deferred-VAT collections, and the members of later steps: due dates and PVR (step 5), withholding taxes and
''' professionals (step 6), fixed assets and second-hand goods (step 7).
''' </summary>
Partial Public Class CLECGPRIN

#Region "IVA ad esigibilità differita (1.7)"
   ''' <summary>
   ''' Links a collection/payment of nConto to open deferred-VAT invoices of the account: SALDI lists them, the form
   ''' asks which one (VISSELIVA) and the amount, up to the invoice's residual, is recorded for the save.
   ''' </summary>
   Public Sub IncassoIvaDiff(ByVal nConto As Integer, ByVal strDescConto As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                             ByVal strDarave As String, ByVal bDaTestata As Boolean, ByRef dr As DataRow)
      If nIvaDiff <> 2 Or nConto = 0 Or dImporto = 0 Then Return
      Dim dtSaldi As DataTable = dsPrin.Tables("SALDI")
      dtSaldi.Clear()
      For Each drF As DataRow In oApp.DbQuery(
         "SELECT p.pn_datdoc, p.pn_alfdoc, p.pn_numdoc, p.pn_datreg, p.pn_numreg, p.pn_riga, ABS(p.pn_importo) AS netto, " &
         "ABS(p.pn_importo) - IFNULL((SELECT SUM(i.id_importo) FROM INCIVADIFF i WHERE i.codditt = p.codditt AND date(i.id_datregf) = date(p.pn_datreg) " &
         "AND i.id_numregf = p.pn_numreg AND NOT (date(i.id_datreg) = date(@p2) AND i.id_numreg = @p3)), 0) AS residuo " &
         "FROM PRINOT p JOIN TABCAUC c ON c.codditt = p.codditt AND c.tb_codcauc = p.pn_causale " &
         "WHERE p.codditt = @p0 AND p.pn_conto = @p1 AND c.tb_ivadiff = 1 AND p.pn_riga = 1 ORDER BY p.pn_datreg", strDitta, nConto, NTSCDate(strDatregOrig), lNumeroReg).Rows
         If NTSCDec(drF!residuo) <= 0 Then Continue For
         dtSaldi.Rows.Add(NTSCDate(drF!pn_datdoc), SerieOSpazio(drF!pn_alfdoc), NTSCInt(drF!pn_numdoc), NTSCDec(drF!netto), NTSCDec(drF!residuo),
                          NTSCDate(drF!pn_datreg), NTSCInt(drF!pn_numreg), NTSCInt(drF!pn_riga), 0)
      Next
      If dtSaldi.Rows.Count = 0 Then Return
      Dim s() As String = ThrowRemoteEvent("VISSELIVA:" & nConto).Split("|"c)
      If s.Length < 3 Then Return
      Dim drSel() As DataRow = dtSaldi.Select("rx_datreg = " & CDataSQL(s(0)) & " AND rx_numreg = " & NTSCInt(s(1)))
      If drSel.Length = 0 Then Return
      Dim dtInc As DataTable = dsPrin.Tables("INCIVADIFF")
      For Each drOld As DataRow In dtInc.Select("id_riga = " & nRiga)
         drOld.Delete()
      Next
      dtInc.Rows.Add(nRiga, NTSCDate(s(0)), NTSCInt(s(1)), NTSCInt(s(2)), Math.Min(Math.Abs(dImporto), NTSCDec(drSel(0)!rx_residuo)))
      PrinIsChanged = True
   End Sub
#End Region

#Region "Scadenze e PVR (passo 5)"
   Public strScadenCF As String = "N"
   Public LogError As Boolean
   Public LogFileName As String = ""
   Public strIdPVR As String = ""

   Public Sub AggiungiScad(ByVal nConto As Integer, ByVal nAnnpar As Integer, ByVal strAlfpar As String, ByVal nNumpar As Integer)
      Throw New NotImplementedException("AggiungiScad (scadenze)")
   End Sub

   Public Function SelezScadFase1(ByVal dr As DataRow, ByVal bDaDist As Boolean, ByVal bDaPt As Boolean, ByVal bDaMav As Boolean, ByVal bDaPvr As Boolean,
                                  ByRef nEser As Integer, ByRef nProvv As Integer, ByRef nCausale As Integer, ByRef dsPagam As DataSet, ByRef strTableIn As String,
                                  ByRef strMsg As String, ByVal bZoomAcconti As Boolean, ByVal bDaDistRiba As Boolean) As Boolean
      Throw New NotImplementedException("SelezScadFase1 (selezione scadenze)")
   End Function

   Public Sub SelezScadFase2(ByVal dr As DataRow, ByVal bRiferimFattureInCG As Boolean, ByVal nEser As Integer, ByVal nProvv As Integer, ByVal nCausale As Integer,
                             ByVal dsPagam As DataSet, ByVal strTableIn As String, ByRef strMsg As String, ByVal nContoCassa As Integer, ByVal nContoRitenute As Integer,
                             ByVal bFlag1 As Boolean, ByVal bFlag2 As Boolean, ByVal nContoSpese As Integer, ByVal dSpese As Decimal, ByVal bZoomAcconti As Boolean,
                             ByVal bDaDistRiba As Boolean)
      Throw New NotImplementedException("SelezScadFase2 (selezione scadenze)")
   End Sub

   Public Sub ImportPVR(ByVal strIdPVR As String)
      Throw New NotImplementedException("ImportPVR")
   End Sub
#End Region

#Region "Ritenute e professionisti (passo 6)"
   Public bProfessionista, bRitenute As Boolean

   ''' <summary>Withholding on an invoice: nothing to do unless withholding applies to the movement (the work itself is step 6).</summary>
   Public Sub RitenuteFatture(ByVal nTipmovr As Integer, ByVal nConto As Integer, ByVal strDescConto As String, ByVal dImporto As Decimal,
                              ByVal strDarave As String, ByVal dr As DataRow)
      If Not bRitenute Or nTipmovr <> 1 Then Return
      Throw New NotImplementedException("RitenuteFatture (ritenute)")
   End Sub

   ''' <summary>Professional invoices on leaving the VAT grid: nothing to do unless the company is a professional (the work itself is step 6).</summary>
   Public Sub ProfessFatture(ByVal dr As DataRow)
      If Not bProfessionista Then Return
      Throw New NotImplementedException("ProfessFatture (professionisti)")
   End Sub

   Public Sub RitenutePag(ByVal nConto As Integer, ByVal strDescConto As String, ByVal nTipmovr As Integer, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                          ByVal strDarave As String, ByVal bDaCella As Boolean, ByVal dr As DataRow, ByVal bFlag2 As Boolean, ByVal bFlag3 As Boolean)
      Throw New NotImplementedException("RitenutePag (ritenute)")
   End Sub

   Public Sub ProfessIncpag(ByVal nConto As Integer, ByVal strDescConto As String, ByVal strMovcron As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                            ByVal strDarave As String, ByVal bDaCella As Boolean, ByVal dr As DataRow)
      Throw New NotImplementedException("ProfessIncpag (professionisti)")
   End Sub

   Public Function GetCodPercipiente(ByVal strDitta As String, ByVal nConto As Integer, ByVal bModExt512 As Boolean) As Integer
      Throw New NotImplementedException("GetCodPercipiente (ritenute)")
   End Function

   Public Function frmPeftTestPreUnload(ByVal dr As DataRow) As Boolean
      Throw New NotImplementedException("frmPeftTestPreUnload (ritenute)")
   End Function

   Public Function frmPrftTestPreUnload(ByVal bConferma As Boolean, ByVal strTipork As String, ByVal dr As DataRow) As Boolean
      Throw New NotImplementedException("frmPrftTestPreUnload (professionisti)")
   End Function

   Public Function ProfessGetMgsboxIncassiAssociati(ByVal nRiga As Integer) As String
      Throw New NotImplementedException("ProfessGetMgsboxIncassiAssociati (professionisti)")
   End Function

   Public Sub RitenuteCalcolaTotali(ByVal dr As DataRow, ByVal nMode As Integer)
      Throw New NotImplementedException("RitenuteCalcolaTotali (ritenute)")
   End Sub

   Public Function RitenuteGetMgsboxPagamentiAssociati(ByVal lProgr As Integer) As String
      Throw New NotImplementedException("RitenuteGetMgsboxPagamentiAssociati (ritenute)")
   End Function

   Public Sub RitenuteLegRitenutaRkAll(ByVal lProgr As Integer, ByRef dt As DataTable)
      Throw New NotImplementedException("RitenuteLegRitenutaRkAll (ritenute)")
   End Sub

   Public Sub SetDataTablePROFESS(ByVal strDitta As String, ByVal bIsFattura As Boolean, ByVal dt As DataTable)
      Throw New NotImplementedException("SetDataTablePROFESS (professionisti)")
   End Sub

   Public Sub SetDataTableRITENUT(ByVal strDitta As String, ByVal bIsFattura As Boolean, ByVal dt As DataTable)
      Throw New NotImplementedException("SetDataTableRITENUT (ritenute)")
   End Sub
#End Region

#Region "Cespiti e beni usati (passo 7)"
   Public bCespiti As Boolean
   Public dCemoImportocg As Decimal
   Public dsCemo As DataSet
   Public lCemoControp As Integer
   Public strCemoTipmov As String = "", strRilevplus As String = ""
   Public dUsatImporto As Decimal
   Public nCodusatdef, nUsatCodiva, nUsatRiga As Integer
   Public strMargine As String = "N"
   Public strUsatDesciva As String = "", strUsatDescr As String = "", strUsatTipmov As String = ""

   Public Function edCausaleCESPITI_Validated(ByVal nCausale As Integer, ByRef strDescr As String) As Boolean
      Throw New NotImplementedException("edCausaleCESPITI_Validated (cespiti)")
   End Function

   Public Function frmCemoSalva(ByVal bDelete As Boolean, ByVal bFiscale As Boolean) As Boolean
      Throw New NotImplementedException("frmCemoSalva (cespiti)")
   End Function

   Public Function frmCemoTestPreUnload() As Boolean
      Throw New NotImplementedException("frmCemoTestPreUnload (cespiti)")
   End Function

   Public Sub MovimentaCespiti(ByVal nRiga As Integer, ByVal dImporto As Decimal, ByVal strDescConto As String, ByVal nConto As Integer, ByVal dr As DataRow)
      Throw New NotImplementedException("MovimentaCespiti (cespiti)")
   End Sub

   Public Sub RecordRipristinaCESPITI(ByVal nPosition As Integer, ByVal strFilter As String)
      Throw New NotImplementedException("RecordRipristinaCESPITI (cespiti)")
   End Sub

   Public Sub SetDataTableCESPITI(ByVal strDitta As String, ByVal dt As DataTable)
      Throw New NotImplementedException("SetDataTableCESPITI (cespiti)")
   End Sub

   Public Function frmUsatTestPreUnload(ByVal dImporto As Decimal, ByVal dt As DataTable) As Boolean
      Throw New NotImplementedException("frmUsatTestPreUnload (beni usati)")
   End Function

   Public Sub grvUsatCancellaRiga(ByVal dt As DataTable)
      Throw New NotImplementedException("grvUsatCancellaRiga (beni usati)")
   End Sub

   Public Sub grvUsatRipristina(ByVal dt As DataTable, ByVal nPosition As Integer, ByVal strFilter As String)
      Throw New NotImplementedException("grvUsatRipristina (beni usati)")
   End Sub

   Public Sub SetDataTableUsat(ByVal strDitta As String, ByVal dt As DataTable)
      Throw New NotImplementedException("SetDataTableUsat (beni usati)")
   End Sub

   Public Function TestPreSalvaRigaUsat(ByVal dt As DataTable) As Boolean
      Throw New NotImplementedException("TestPreSalvaRigaUsat (beni usati)")
   End Function
#End Region

End Class
