''' <summary>Deferred-VAT collections.</summary>
Partial Public Class CLECGPRIN

#Region "IVA ad esigibilità differita (1.7)"
   ''' <summary>
   ''' Links a collection/payment of nConto to open deferred-VAT invoices of the account: SALDI lists them, the form
   ''' asks which one (VISSELIVA) and the amount, up to the invoice's residual, is recorded for the save.
   ''' </summary>
   Public Sub IncassoIvaDiff(ByVal nConto As Integer, ByVal strDescConto As String, ByVal nRiga As Integer, ByVal dImporto As Decimal,
                             ByVal strDarave As String, ByVal bDaTestata As Boolean, ByRef dr As DataRow)
      ' Nothing is linked unless nIvaDiff is 2, an account is given and the amount is non-zero.
      If nIvaDiff <> 2 Or nConto = 0 Or dImporto = 0 Then Return
      Dim dtSaldi As DataTable = dsPrin.Tables("SALDI")
      ' SALDI is emptied on every call, so the form only ever sees the candidates of this account.
      dtSaldi.Clear()
      ' Each candidate's residual is its amount less what INCIVADIFF already links to it from
      ' other registrations. The current registration, found by its original date and number, is
      ' excluded so that re-editing it does not count its own earlier link. For example, an
      ' invoice of 1,220 with 500 collected elsewhere gives a residuo of 720.
      For Each drF As DataRow In oApp.DbQuery(
         "SELECT p.pn_datdoc, p.pn_alfdoc, p.pn_numdoc, p.pn_datreg, p.pn_numreg, p.pn_riga, ABS(p.pn_importo) AS netto, " &
         "ABS(p.pn_importo) - IFNULL((SELECT SUM(i.id_importo) FROM INCIVADIFF i WHERE i.codditt = p.codditt AND date(i.id_datregf) = date(p.pn_datreg) " &
         "AND i.id_numregf = p.pn_numreg AND NOT (date(i.id_datreg) = date(@p2) AND i.id_numreg = @p3)), 0) AS residuo " &
         "FROM PRINOT p JOIN TABCAUC c ON c.codditt = p.codditt AND c.tb_codcauc = p.pn_causale " &
         "WHERE p.codditt = @p0 AND p.pn_conto = @p1 AND c.tb_ivadiff = 1 AND p.pn_riga = 1 ORDER BY p.pn_datreg", strDitta, nConto, NTSCDate(strDatregOrig), lNumeroReg).Rows
         ' Fully collected invoices are not offered.
         If NTSCDec(drF!residuo) <= 0 Then Continue For
         dtSaldi.Rows.Add(NTSCDate(drF!pn_datdoc), SerieOSpazio(drF!pn_alfdoc), NTSCInt(drF!pn_numdoc), NTSCDec(drF!netto), NTSCDec(drF!residuo),
                          NTSCDate(drF!pn_datreg), NTSCInt(drF!pn_numreg), NTSCInt(drF!pn_riga), 0)
      Next
      If dtSaldi.Rows.Count = 0 Then Return
      ' The reply is read as date|number|row of the chosen invoice; fewer than three parts means
      ' nothing was chosen.
      Dim s() As String = ThrowRemoteEvent("VISSELIVA:" & nConto).Split("|"c)
      If s.Length < 3 Then Return
      Dim drSel() As DataRow = dtSaldi.Select("rx_datreg = " & CDataSQL(s(0)) & " AND rx_numreg = " & NTSCInt(s(1)))
      If drSel.Length = 0 Then Return
      Dim dtInc As DataTable = dsPrin.Tables("INCIVADIFF")
      ' Any earlier link of the same journal row is dropped, so each row keeps one link.
      For Each drOld As DataRow In dtInc.Select("id_riga = " & nRiga)
         drOld.Delete()
      Next
      ' The amount is capped at the residual: collecting 1,000 against a residual of 720 records
      ' 720.
      dtInc.Rows.Add(nRiga, NTSCDate(s(0)), NTSCInt(s(1)), NTSCInt(s(2)), Math.Min(Math.Abs(dImporto), NTSCDec(drSel(0)!rx_residuo)))
      PrinIsChanged = True
   End Sub
#End Region

End Class
