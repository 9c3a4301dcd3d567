''' <summary>
''' Parameters of a lookup (NTSZOOM.ZoomStrIn / ZoomTabe): the filters the caller sets and the values of the row
''' picked, where the caller reads them back.
''' </summary>
Public Class CLE__PATB
   Public bFlag1 As Boolean
   Public bStanziamenti As Boolean
   Public bTipoProposto As Boolean
   Public bVisGriglia As Boolean
   Public dCambio As Decimal
   Public dImporto As Decimal
   Public dImportoval As Decimal
   Public lCommessa As Integer
   Public lContoCF As Integer
   Public lNumpar As Integer
   Public lNumreg As Integer
   Public nAnno As Integer
   Public nAnnpar As Integer
   Public nEscomp As Integer
   Public nMastro As Integer
   Public nValuta As Integer
   Public oParam As Object
   Public strAlfpar As String = ""
   Public strCodPdc As String = ""
   Public strDatreg As String = ""
   Public strDescr As String = ""
   Public strIntegr As String = ""
   Public strTipo As String = ""
End Class
