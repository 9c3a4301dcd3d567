' Stands in for the maker's licensing (activation key and licensed modules of a company), which cannot be had here.
' It always refuses: no module is licensed and there is no valid activation key.
Namespace SytaVan.Stubs
   ''' <summary>Activation key as the program reads it: expiry date (empty: no valid key).</summary>
   Public Class ChiaveAttivazione
      Public ReadOnly Property DataScad As String = ""
   End Class

   Public NotInheritable Class Licenza
      Private Sub New()
      End Sub

      Public Shared Function ActKey() As ChiaveAttivazione
         Return New ChiaveAttivazione
      End Function

      ''' <summary>Bit mask of the licensed modules of a company, by kind ("", "EXT", "SUP", "SUPEXT", "PTN", "PTNEXT").</summary>
      Public Shared Function Moduli(ByVal strDitta As String, ByVal strTipo As String) As Integer
         Return 0
      End Function
   End Class
End Namespace
