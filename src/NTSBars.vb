Imports DevExpress.XtraBars

''' <summary>The bar manager of the forms (toolbar, menus, shortcut keys).</summary>
Public Class NTSBarManager
   Inherits BarManager
End Class

''' <summary>A toolbar of the forms.</summary>
Public Class NTSBar
   Inherits Bar

   ''' <summary>Gives each item of the bar and of its menus the tooltip "caption (shortcut)".</summary>
   Public Sub NTSSetToolTip()
      SetToolTips(LinksPersistInfo)
   End Sub

   Private Shared Sub SetToolTips(ByVal links As LinksInfo)
      For Each l As LinkPersistInfo In links
         l.Item.Hint = l.Item.Caption.Replace("&", "") & If(l.Item.ItemShortcut Is Nothing, "", " (" & l.Item.ItemShortcut.ToString & ")")
         If TypeOf l.Item Is BarSubItem Then SetToolTips(CType(l.Item, BarSubItem).LinksPersistInfo)
      Next
   End Sub

   ''' <summary>The image of the file strPath, Nothing when it is missing or is no image (the item keeps its glyph).</summary>
   Friend Shared Function NTSLoadGlyph(ByVal strPath As String) As Image
      If String.IsNullOrEmpty(strPath) OrElse Not IO.File.Exists(strPath) Then Return Nothing
      Try
         Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(strPath)))
      Catch ex As ArgumentException
         Return Nothing
      End Try
   End Function
End Class

''' <summary>A toolbar button; GlyphPath loads its image from a file.</summary>
Public Class NTSBarButtonItem
   Inherits BarButtonItem
   Private strGlyphPath As String = ""

   Public Property GlyphPath As String
      Get
         Return strGlyphPath
      End Get
      Set(ByVal value As String)
         strGlyphPath = value
         Dim img As Image = NTSBar.NTSLoadGlyph(value)
         If img IsNot Nothing Then Glyph = img
      End Set
   End Property
End Class

''' <summary>A menu item; with NTSIsCheckBox a click checks/unchecks it.</summary>
Public Class NTSBarMenuItem
   Inherits BarCheckItem
   Private strGlyphPath As String = ""
   Public Property NTSIsCheckBox As Boolean

   Public Property GlyphPath As String
      Get
         Return strGlyphPath
      End Get
      Set(ByVal value As String)
         strGlyphPath = value
         Dim img As Image = NTSBar.NTSLoadGlyph(value)
         If img IsNot Nothing Then Glyph = img
      End Set
   End Property

   Protected Overrides ReadOnly Property ToggleOnClick As Boolean
      Get
         Return NTSIsCheckBox
      End Get
   End Property
End Class

''' <summary>A drop-down menu of the toolbar.</summary>
Public Class NTSBarSubItem
   Inherits BarSubItem
   Private strGlyphPath As String = ""

   Public Property GlyphPath As String
      Get
         Return strGlyphPath
      End Get
      Set(ByVal value As String)
         strGlyphPath = value
         Dim img As Image = NTSBar.NTSLoadGlyph(value)
         If img IsNot Nothing Then Glyph = img
      End Set
   End Property
End Class
