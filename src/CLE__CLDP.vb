''' <summary>
''' Parameters handed to a program when it is opened (Init, RunChild) and handed back by it.
''' </summary>
Public Class CLE__CLDP
   Public Property Ditta As String = ""
   Public Property strParam As String = ""
   Public Property strOpen As String = ""
   Public Property strPar1 As String = ""
   Public Property strPar2 As String = ""
   Public Property strPar3 As String = ""
   Public Property strPar4 As String = ""
   Public Property strPar5 As String = ""
   Public Property dPar1 As Decimal
   Public Property dPar2 As Decimal
   Public Property dPar3 As Decimal
   Public Property dPar4 As Decimal
   Public Property dPar5 As Decimal
   Public Property ctlPar1 As Object
   Public Property ctlPar2 As Object
   Public Property ctlPar3 As Object
   Public Property ctlPar4 As Object
   Public Property ctlPar5 As Object
End Class

''' <summary>Controls shared between a program and the one that opened it (every Init takes one; none is shared here).</summary>
Public Class CLE__EVNT
End Class

''' <summary>Zoom engine of a field (the forms create one; the lookups themselves are in NTSZOOM).</summary>
Public Class CLE__CZOO
End Class

''' <summary>Grouping helper created by FRMCGPRIN.</summary>
Public Class CLEGROUPBY
End Class

''' <summary>Bits of the licensed modules of a company (CLE__MENU.ModuliDittaDitt).</summary>
<Flags>
Public Enum ModuliEnum As Integer
   Cashflow = 2048
End Enum

''' <summary>Sends keystrokes to the active window.</summary>
Public Class NTSSendKeys
   Public Shared Sub SendWait(ByVal nWait As Integer, ByVal strKeys As String)
      System.Windows.Forms.SendKeys.SendWait(strKeys)
   End Sub
End Class
