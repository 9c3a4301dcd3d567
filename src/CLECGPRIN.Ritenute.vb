''' <summary>Withholding taxes, professionals (step 6).</summary>
Partial Public Class CLECGPRIN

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

End Class
