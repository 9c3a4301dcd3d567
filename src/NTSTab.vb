''' <summary>The tab control of the forms.</summary>
Public Class NTSTabControl
   Inherits DevExpress.XtraTab.XtraTabControl
End Class

''' <summary>A page of an NTSTabControl; Enable = False keeps it from being selected.</summary>
Public Class NTSTabPage
   Inherits DevExpress.XtraTab.XtraTabPage

   Public Property Enable As Boolean
      Get
         Return PageEnabled
      End Get
      Set(ByVal value As Boolean)
         PageEnabled = value
      End Set
   End Property
End Class
