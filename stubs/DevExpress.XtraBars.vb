' Stands in for DevExpress XtraBars, which cannot be had here: a bar manager that builds WinForms tool strips and
' menus from its bars and items; the items click, check (Down/Checked), hide, enable and answer their shortcut keys.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraBars
   Public Enum BarDockStyle
      None = 0
      Left = 1
      Top = 2
      Right = 3
      Bottom = 4
      Standalone = 5
   End Enum

   Public Enum BarLinkUserDefines
      None = 0
      Caption = 1
      Glyph = 2
      PaintStyle = 4
   End Enum

   Public Enum BarItemPaintStyle
      Standard = 0
      Caption = 1
      CaptionInMenu = 2
      CaptionGlyph = 3
   End Enum

   Public Enum BarButtonStyle
      [Default] = 0
      Check = 1
      DropDown = 2
   End Enum

   Public Class BarShortcut
      Public ReadOnly Property Key As Keys
      Public Sub New(ByVal key As Keys)
         Me.Key = key
      End Sub
      Public Overrides Function ToString() As String
         Return New KeysConverter().ConvertToString(Key)
      End Function
   End Class

   Public Class ItemClickEventArgs
      Inherits EventArgs
      Public ReadOnly Property Item As BarItem
      Public Sub New(ByVal item As BarItem)
         Me.Item = item
      End Sub
   End Class

   Public Class LinkPersistInfo
      Public ReadOnly Property Item As BarItem
      Public ReadOnly Property BeginGroup As Boolean
      Public ReadOnly Property Visible As Boolean = True
      Public Sub New(ByVal item As BarItem)
         Me.Item = item
      End Sub
      Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
         Me.Item = item
         Me.BeginGroup = beginGroup
      End Sub
      Public Sub New(ByVal userDefines As BarLinkUserDefines, ByVal beginGroup As Boolean, ByVal item As BarItem, ByVal visible As Boolean)
         Me.New(item, beginGroup)
         Me.Visible = visible
      End Sub
   End Class

   Public Class LinksInfo
      Inherits Collection(Of LinkPersistInfo)
      Public Sub AddRange(ByVal links As LinkPersistInfo())
         For Each l As LinkPersistInfo In links
            Add(l)
         Next
      End Sub

      ''' <summary>The tool strip items of the links, separators before the links that begin a group.</summary>
      Friend Function CreateToolItems(ByVal bInMenu As Boolean) As List(Of ToolStripItem)
         Dim lst As New List(Of ToolStripItem)
         For Each l As LinkPersistInfo In Me
            If Not l.Visible OrElse l.Item Is Nothing Then Continue For
            If l.BeginGroup AndAlso lst.Count > 0 Then lst.Add(New ToolStripSeparator)
            lst.Add(l.Item.CreateToolItem(bInMenu))
         Next
         Return lst
      End Function
   End Class

   ''' <summary>A command of the bars: shown as a tool strip button or a menu item, one for each link.</summary>
   Public Class BarItem
      Inherits Component
      Private strCaption As String = "", strHint As String = ""
      Private oGlyph As Image
      Private bEnabled As Boolean = True, bVisible As Boolean = True
      Private ReadOnly lstTool As New List(Of ToolStripItem)
      Public Property Id As Integer
      Public Property Name As String = ""
      Public Property ItemShortcut As BarShortcut
      Public Property Manager As BarManager
      Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

      Public Property Caption As String
         Get
            Return strCaption
         End Get
         Set(ByVal value As String)
            strCaption = value
            UpdateToolItems()
         End Set
      End Property

      Public Property Hint As String
         Get
            Return strHint
         End Get
         Set(ByVal value As String)
            strHint = value
            UpdateToolItems()
         End Set
      End Property

      Public Property Glyph As Image
         Get
            Return oGlyph
         End Get
         Set(ByVal value As Image)
            oGlyph = value
            UpdateToolItems()
         End Set
      End Property

      Public Property Enabled As Boolean
         Get
            Return bEnabled
         End Get
         Set(ByVal value As Boolean)
            bEnabled = value
            UpdateToolItems()
         End Set
      End Property

      Public Property Visible As Boolean
         Get
            Return bVisible
         End Get
         Set(ByVal value As Boolean)
            bVisible = value
            UpdateToolItems()
         End Set
      End Property

      ''' <summary>Clicks the item as the user does (nothing when it is disabled or hidden): checks it if it is a check item, then raises ItemClick.</summary>
      Public Sub PerformClick()
         If Not bEnabled OrElse Not bVisible Then Return
         OnClick()
         RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
      End Sub

      Protected Overridable Sub OnClick()
      End Sub

      ''' <summary>Whether the item shows as pressed/checked.</summary>
      Protected Overridable ReadOnly Property IsChecked As Boolean
         Get
            Return False
         End Get
      End Property

      Friend Overridable Function CreateToolItem(ByVal bInMenu As Boolean) As ToolStripItem
         Dim t As ToolStripItem
         If bInMenu Then
            t = New ToolStripMenuItem With {.ShortcutKeyDisplayString = If(ItemShortcut Is Nothing, Nothing, ItemShortcut.ToString)}
         Else
            t = New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
         End If
         AddHandler t.Click, Sub(s, e) PerformClick()
         Return AddToolItem(t)
      End Function

      Protected Function AddToolItem(ByVal t As ToolStripItem) As ToolStripItem
         lstTool.Add(t)
         UpdateToolItems()
         Return t
      End Function

      Protected Sub UpdateToolItems()
         For Each t As ToolStripItem In lstTool
            t.Text = strCaption
            t.Image = oGlyph
            t.Enabled = bEnabled
            t.Available = bVisible
            t.ToolTipText = If(strHint = "", strCaption, strHint)
            If TypeOf t Is ToolStripButton Then CType(t, ToolStripButton).Checked = IsChecked
            If TypeOf t Is ToolStripMenuItem Then CType(t, ToolStripMenuItem).Checked = IsChecked
         Next
      End Sub
   End Class

   Public Class BarButtonItem
      Inherits BarItem
      Private bDown As Boolean
      Public Property ButtonStyle As BarButtonStyle = BarButtonStyle.Default

      ''' <summary>Pressed state of a Check-style button; a click toggles it.</summary>
      Public Property Down As Boolean
         Get
            Return bDown
         End Get
         Set(ByVal value As Boolean)
            bDown = value
            UpdateToolItems()
         End Set
      End Property

      ''' <summary>
      ''' In this stub the button shows pressed whenever Down is set, whatever its ButtonStyle. In
      ''' DevExpress, Down takes effect only for a Check-style button.
      ''' </summary>
      Protected Overrides ReadOnly Property IsChecked As Boolean
         Get
            Return bDown
         End Get
      End Property

      Protected Overrides Sub OnClick()
         If ButtonStyle = BarButtonStyle.Check Then Down = Not bDown
      End Sub
   End Class

   Public Class BarCheckItem
      Inherits BarItem
      Private bChecked As Boolean

      Public Property Checked As Boolean
         Get
            Return bChecked
         End Get
         Set(ByVal value As Boolean)
            bChecked = value
            UpdateToolItems()
         End Set
      End Property

      Public Property Down As Boolean
         Get
            Return Checked
         End Get
         Set(ByVal value As Boolean)
            Checked = value
         End Set
      End Property

      Protected Overrides ReadOnly Property IsChecked As Boolean
         Get
            Return bChecked
         End Get
      End Property

      ''' <summary>Whether a click toggles Checked.</summary>
      Protected Overridable ReadOnly Property ToggleOnClick As Boolean
         Get
            Return True
         End Get
      End Property

      Protected Overrides Sub OnClick()
         If ToggleOnClick Then Checked = Not bChecked
      End Sub
   End Class

   ''' <summary>A drop-down menu of items (a sub menu when it is itself in a menu).</summary>
   Public Class BarSubItem
      Inherits BarItem
      Public ReadOnly Property LinksPersistInfo As New LinksInfo
      Public Property PaintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard

      Friend Overrides Function CreateToolItem(ByVal bInMenu As Boolean) As ToolStripItem
         Dim t As ToolStripDropDownItem
         If bInMenu Then t = New ToolStripMenuItem Else t = New ToolStripDropDownButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
         t.DropDownItems.AddRange(LinksPersistInfo.CreateToolItems(True).ToArray)
         Return AddToolItem(t)
      End Function
   End Class

   ''' <summary>
   ''' These options are only stored and never change the tool strips. In DevExpress, UseWholeRow
   ''' stretches the bar across its row and AllowQuickCustomization shows the bar's
   ''' quick-customization button.
   ''' </summary>
   Public Class OptionsBar
      Public Property AllowQuickCustomization As Boolean = True
      Public Property DisableClose As Boolean
      Public Property DrawDragBorder As Boolean = True
      Public Property UseWholeRow As Boolean
   End Class

   Public Class Bar
      Inherits Component
      Public Property BarName As String = ""
      Public Property Text As String = ""
      Public Property DockCol As Integer
      Public Property DockRow As Integer
      Public Property DockStyle As BarDockStyle = BarDockStyle.Top
      Public ReadOnly Property LinksPersistInfo As New LinksInfo
      Public ReadOnly Property OptionsBar As New OptionsBar

      Friend Function CreateToolStrip() As ToolStrip
         Dim ts As New ToolStrip With {.Name = BarName, .Text = Text, .GripStyle = ToolStripGripStyle.Hidden}
         ts.Items.AddRange(LinksPersistInfo.CreateToolItems(False).ToArray)
         Return ts
      End Function
   End Class

   Public Class Bars
      Inherits Collection(Of Bar)
      Public Sub AddRange(ByVal bars As Bar())
         For Each b As Bar In bars
            Add(b)
         Next
      End Sub
   End Class

   Public Class BarItems
      Inherits Collection(Of BarItem)
      Private ReadOnly oManager As BarManager
      Friend Sub New(ByVal manager As BarManager)
         oManager = manager
      End Sub
      Public Sub AddRange(ByVal items As BarItem())
         For Each i As BarItem In items
            Add(i)
         Next
      End Sub
      Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
         MyBase.InsertItem(index, item)
         item.Manager = oManager
      End Sub
   End Class

   ''' <summary>The strip along one side of the form that holds the bars docked there.</summary>
   Public Class BarDockControl
      Inherits Panel
      Public Sub New()
         Size = New Size(0, 0)
      End Sub
   End Class

   ''' <summary>
   ''' Builds the bars into the form's dock controls when the form loads (the dock controls are taken in the designer's
   ''' order Top, Bottom, Left, Right) and clicks the item whose ItemShortcut is pressed anywhere in the form.
   ''' </summary>
   Public Class BarManager
      Inherits Component
      Implements ISupportInitialize
      Private oForm As Control
      Private bBuilt As Boolean
      ''' <summary>
      ''' This value is only stored: this stub never offers bar customization, while DevExpress lets
      ''' the user customize the bars when it is True.
      ''' </summary>
      Public Property AllowCustomization As Boolean = True
      Public Property MaxItemId As Integer
      Public ReadOnly Property Bars As New Bars
      Public ReadOnly Property DockControls As New List(Of BarDockControl)
      Public ReadOnly Property Items As BarItems

      Public Sub New()
         Items = New BarItems(Me)
      End Sub

      Public Property Form As Control
         Get
            Return oForm
         End Get
         Set(ByVal value As Control)
            If oForm IsNot Nothing Then RemoveHandler oForm.KeyDown, AddressOf FormKeyDown
            oForm = value
            If value Is Nothing Then Return
            AddHandler value.KeyDown, AddressOf FormKeyDown
            Dim frm As Form = TryCast(value, Form)
            If frm IsNot Nothing Then
               frm.KeyPreview = True
               AddHandler frm.Load, Sub(s, e) Build()
            End If
         End Set
      End Property

      Private Sub Build()
         If bBuilt OrElse oForm Is Nothing Then Return
         bBuilt = True
         Dim docks As DockStyle() = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
         Dim sides As BarDockStyle() = {BarDockStyle.Top, BarDockStyle.Bottom, BarDockStyle.Left, BarDockStyle.Right}
         For i As Integer = 0 To Math.Min(DockControls.Count, 4) - 1
            Dim dc As BarDockControl = DockControls(i)
            dc.Dock = docks(i)
            ' DockCol is ignored here: each bar on a side gets its own strip, ordered by DockRow.
            ' DevExpress places bars that share a DockRow side by side in DockCol order.
            For Each b As Bar In Bars.Where(Function(x) x.DockStyle = sides(i)).OrderBy(Function(x) x.DockRow)
               Dim ts As ToolStrip = b.CreateToolStrip()
               ts.Dock = If(i < 2, DockStyle.Top, DockStyle.Left)
               If i >= 2 Then ts.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
               dc.Controls.Add(ts)
               If i < 2 Then dc.Height += ts.PreferredSize.Height Else dc.Width += ts.PreferredSize.Width
            Next
            If dc.Parent Is Nothing Then oForm.Controls.Add(dc)
         Next
      End Sub

      Private Sub FormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
         If e.Handled Then Return
         For Each it As BarItem In Items
            If it.ItemShortcut IsNot Nothing AndAlso it.ItemShortcut.Key = e.KeyData AndAlso it.Enabled AndAlso it.Visible Then
               e.Handled = True
               e.SuppressKeyPress = True
               it.PerformClick()
               Return
            End If
         Next
      End Sub

      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
      End Sub
   End Class
End Namespace
