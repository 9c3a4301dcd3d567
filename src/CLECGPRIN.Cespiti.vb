''' <summary>Fixed assets and second-hand goods (step 7).</summary>
Partial Public Class CLECGPRIN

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
