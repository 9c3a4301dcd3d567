' Stands in for DevExpress XtraTab, which cannot be had here: a WinForms TabControl whose pages can be disabled.
Imports System.ComponentModel

Namespace DevExpress.XtraTab
   Public Class XtraTabControl
      Inherits TabControl
      Implements ISupportInitialize

      Public Property SelectedTabPage As XtraTabPage
         Get
            Return TryCast(SelectedTab, XtraTabPage)
         End Get
         Set(ByVal value As XtraTabPage)
            SelectedTab = value
         End Set
      End Property

      ''' <summary>A disabled page cannot be selected.</summary>
      Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
         Dim pg As XtraTabPage = TryCast(e.TabPage, XtraTabPage)
         If pg IsNot Nothing AndAlso Not pg.PageEnabled Then e.Cancel = True
         MyBase.OnSelecting(e)
      End Sub

      ''' <summary>
      ''' Empty in this stub, so nothing is deferred between BeginInit and EndInit; the DevExpress
      ''' control holds back its layout updates until EndInit.
      ''' </summary>
      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
      End Sub
   End Class

   Public Class XtraTabPage
      Inherits TabPage
      Private bEnabled As Boolean = True

      Public Property PageEnabled As Boolean
         Get
            Return bEnabled
         End Get
         Set(ByVal value As Boolean)
            bEnabled = value
            For Each c As Control In Controls
               c.Enabled = value
            Next
         End Set
      End Property
   End Class
End Namespace
