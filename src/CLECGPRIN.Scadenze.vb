''' <summary>Due dates, payments and PVR (step 5).</summary>
Partial Public Class CLECGPRIN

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

End Class
