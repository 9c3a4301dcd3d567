' Stands in for DevExpress XtraEditors (editors, their buttons and repository items), which cannot be had here:
' plain Windows Forms controls with the members that the designer code and the NTS controls use.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls
   Public Enum ButtonPredefines
      Ellipsis = 0
      Combo = 1
      Glyph = 2
   End Enum

   Public Enum BorderStyles
      NoBorder = 0
      Simple = 1
      Style3D = 2
      [Default] = 3
   End Enum

   Public Enum TextEditStyles
      Standard = 0
      DisableTextEditor = 1
      HideTextEditor = 2
   End Enum

   Public Class EditorButton
      Private bVisible As Boolean = True
      Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
      Public Property Caption As String = ""
      Public Event Changed As EventHandler

      Public Sub New()
      End Sub

      Public Sub New(ByVal kind As ButtonPredefines)
         Me.Kind = kind
      End Sub

      Public Property Visible As Boolean
         Get
            Return bVisible
         End Get
         Set(ByVal value As Boolean)
            bVisible = value
            RaiseEvent Changed(Me, EventArgs.Empty)
         End Set
      End Property
   End Class

   Public Class EditorButtonCollection
      Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
      Public Event Changed As EventHandler

      Public Sub AddRange(ByVal buttons As EditorButton())
         For Each btn As EditorButton In buttons
            Add(btn)
         Next
      End Sub

      Private Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
         RaiseEvent Changed(Me, EventArgs.Empty)
      End Sub

      Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
         MyBase.InsertItem(index, item)
         AddHandler item.Changed, AddressOf OnChanged
         OnChanged(Me, EventArgs.Empty)
      End Sub

      Protected Overrides Sub RemoveItem(ByVal index As Integer)
         RemoveHandler Item(index).Changed, AddressOf OnChanged
         MyBase.RemoveItem(index)
         OnChanged(Me, EventArgs.Empty)
      End Sub

      Protected Overrides Sub ClearItems()
         For Each btn As EditorButton In Me
            RemoveHandler btn.Changed, AddressOf OnChanged
         Next
         MyBase.ClearItems()
         OnChanged(Me, EventArgs.Empty)
      End Sub
   End Class

   Public Class ButtonPressedEventArgs
      Inherits EventArgs
      Public ReadOnly Property Button As EditorButton

      Public Sub New(ByVal btn As EditorButton)
         Button = btn
      End Sub
   End Class

   Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Repository
   ''' <summary>Settings of an editor; PropertiesChanged tells the editor to apply them (held back between BeginInit and EndInit).</summary>
   Public Class RepositoryItem
      Implements ISupportInitialize
      Private bReadOnly As Boolean
      Private nInit As Integer
      Public ReadOnly Property Appearance As New AppearanceObject
      Public ReadOnly Property AppearanceDisabled As New AppearanceObject
      Public Property AutoHeight As Boolean = True
      Public Event PropertiesChanged As EventHandler

      Public Sub New()
         AddHandler Appearance.Changed, AddressOf OnAppearanceChanged
         AddHandler AppearanceDisabled.Changed, AddressOf OnAppearanceChanged
      End Sub

      Private Sub OnAppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
         OnPropertiesChanged()
      End Sub

      Protected Sub OnPropertiesChanged()
         If nInit = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
      End Sub

      Public Property [ReadOnly] As Boolean
         Get
            Return bReadOnly
         End Get
         Set(ByVal value As Boolean)
            bReadOnly = value
            OnPropertiesChanged()
         End Set
      End Property

      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
         nInit += 1
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
         If nInit > 0 Then nInit -= 1
         OnPropertiesChanged()
      End Sub
   End Class

   Public Class RepositoryItemTextEdit
      Inherits RepositoryItem
      Private nMaxLength As Integer

      Public Property MaxLength As Integer
         Get
            Return nMaxLength
         End Get
         Set(ByVal value As Integer)
            nMaxLength = value
            OnPropertiesChanged()
         End Set
      End Property
   End Class

   Public Class RepositoryItemMemoEdit
      Inherits RepositoryItemTextEdit
   End Class

   Public Class RepositoryItemButtonEdit
      Inherits RepositoryItemTextEdit
      Private nStyle As TextEditStyles = TextEditStyles.Standard
      Public ReadOnly Property Buttons As New EditorButtonCollection

      Public Sub New()
         AddHandler Buttons.Changed, Sub(s, e) OnPropertiesChanged()
      End Sub

      Public Property TextEditStyle As TextEditStyles
         Get
            Return nStyle
         End Get
         Set(ByVal value As TextEditStyles)
            nStyle = value
            OnPropertiesChanged()
         End Set
      End Property
   End Class

   Public Class RepositoryItemComboBox
      Inherits RepositoryItemButtonEdit
      Private nRows As Integer = 7

      Public Property DropDownRows As Integer
         Get
            Return nRows
         End Get
         Set(ByVal value As Integer)
            nRows = value
            OnPropertiesChanged()
         End Set
      End Property
   End Class

   Public Class RepositoryItemCheckEdit
      Inherits RepositoryItem
      Private strCaption As String = ""

      Public Property Caption As String
         Get
            Return strCaption
         End Get
         Set(ByVal value As String)
            strCaption = value
            OnPropertiesChanged()
         End Set
      End Property
   End Class
End Namespace

Namespace DevExpress.XtraEditors
   ''' <summary>
   ''' An editor: a container around one inner Windows Forms control that takes the focus and the keys. The editor
   ''' counts as focused while its inner control is; OldEditValue is the value it had when the current edit began.
   ''' </summary>
   Public MustInherit Class BaseEdit
      Inherits UserControl
      Protected ReadOnly Inner As Control
      Private ReadOnly oProps As RepositoryItem
      Private oTip As ToolTip
      Private strTip As String = ""
      Private nTipIcon As ToolTipIconType = ToolTipIconType.None
      Protected objOldEditValue As Object

      Protected Sub New(ByVal props As RepositoryItem, ByVal ctrl As Control)
         oProps = props
         Inner = ctrl
         AutoScaleMode = AutoScaleMode.None
         Inner.Dock = DockStyle.Fill
         Controls.Add(Inner)
         AddHandler Inner.KeyDown, Sub(s, e) OnKeyDown(e)
         AddHandler Inner.KeyUp, Sub(s, e) OnKeyUp(e)
         AddHandler Inner.KeyPress, Sub(s, e) OnKeyPress(e)
         AddHandler oProps.PropertiesChanged, Sub(s, e) ApplyProperties()
      End Sub

      Public ReadOnly Property Properties As RepositoryItem
         Get
            Return oProps
         End Get
      End Property

      Public MustOverride Property EditValue As Object

      Public ReadOnly Property OldEditValue As Object
         Get
            Return objOldEditValue
         End Get
      End Property

      Public Overrides ReadOnly Property Focused As Boolean
         Get
            Return ContainsFocus
         End Get
      End Property

      Public Shadows Property TabStop As Boolean
         Get
            Return MyBase.TabStop
         End Get
         Set(ByVal value As Boolean)
            MyBase.TabStop = value
            Inner.TabStop = value
         End Set
      End Property

      Public Property ToolTip As String
         Get
            Return strTip
         End Get
         Set(ByVal value As String)
            strTip = If(value, "")
            ApplyToolTip()
         End Set
      End Property

      Public Property ToolTipIconType As ToolTipIconType
         Get
            Return nTipIcon
         End Get
         Set(ByVal value As ToolTipIconType)
            nTipIcon = value
            ApplyToolTip()
         End Set
      End Property

      Private Sub ApplyToolTip()
         If oTip Is Nothing Then oTip = New ToolTip
         Select Case nTipIcon
            Case ToolTipIconType.Error, ToolTipIconType.Hand : oTip.ToolTipIcon = ToolTipIcon.Error
            Case ToolTipIconType.Exclamation, ToolTipIconType.Warning : oTip.ToolTipIcon = ToolTipIcon.Warning
            Case ToolTipIconType.None : oTip.ToolTipIcon = ToolTipIcon.None
            ' DevExpress shows a question icon for ToolTipIconType.Question; the WinForms ToolTip
            ' has none, so Question and every other kind not named above get the information icon
            ' here.
            Case Else : oTip.ToolTipIcon = ToolTipIcon.Info
         End Select
         oTip.SetToolTip(Inner, strTip)
      End Sub

      Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
         MyBase.OnGotFocus(e)
         Inner.Focus()
      End Sub

      Protected Overrides Sub OnEnter(ByVal e As EventArgs)
         objOldEditValue = EditValue
         MyBase.OnEnter(e)
      End Sub

      Protected Overrides Sub OnCreateControl()
         MyBase.OnCreateControl()
         ApplyProperties()
      End Sub

      Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
         MyBase.OnEnabledChanged(e)
         ApplyProperties()
      End Sub

      ''' <summary>Puts the colours and font of Properties on the inner control.</summary>
      Protected Overridable Sub ApplyProperties()
         Dim app As AppearanceObject = If(Enabled, oProps.Appearance, oProps.AppearanceDisabled)
         If oProps.Appearance.Options.UseBackColor Then SetBackColor(oProps.Appearance.BackColor)
         If app.Options.UseForeColor Then Inner.ForeColor = app.ForeColor
         If oProps.Appearance.Options.UseFont AndAlso oProps.Appearance.Font IsNot Nothing Then Inner.Font = oProps.Appearance.Font
      End Sub

      Private Sub SetBackColor(ByVal clr As Color)
         If clr.A = 255 OrElse Not TypeOf Inner Is TextBoxBase Then Inner.BackColor = clr
         If clr.A = 255 OrElse GetStyle(ControlStyles.SupportsTransparentBackColor) Then BackColor = clr
      End Sub
   End Class

   ''' <summary>A text editor on a TextBox.</summary>
   Public Class TextEdit
      Inherits BaseEdit

      Public Sub New()
         Me.New(New RepositoryItemTextEdit)
      End Sub

      Protected Sub New(ByVal props As RepositoryItemTextEdit)
         MyBase.New(props, New TextBox)
         AddHandler Inner.TextChanged, Sub(s, e) OnTextChanged(e)
      End Sub

      Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
         Get
            Return CType(MyBase.Properties, RepositoryItemTextEdit)
         End Get
      End Property

      Protected ReadOnly Property TextBox As TextBox
         Get
            Return CType(Inner, TextBox)
         End Get
      End Property

      ''' <summary>
      ''' Text set by code; outside an edit the text it replaces becomes OldEditValue, during an edit the text set does
      ''' (the edit is then measured from it).
      ''' </summary>
      <Browsable(True)>
      Public Overrides Property Text As String
         Get
            Return If(Inner Is Nothing, "", Inner.Text)
         End Get
         Set(ByVal value As String)
            If Inner Is Nothing Then Return
            If Not ContainsFocus Then objOldEditValue = Inner.Text
            Inner.Text = If(value, "")
            If ContainsFocus Then objOldEditValue = Inner.Text
         End Set
      End Property

      ''' <summary>Sets the text while keeping OldEditValue (a reformatting or a restore during the edit).</summary>
      Protected Sub SetTextKeepOld(ByVal value As String)
         Inner.Text = value
      End Sub

      Public Overrides Property EditValue As Object
         Get
            Return Text
         End Get
         Set(ByVal value As Object)
            ' EditValue is always turned into its string here, with Nothing and DBNull both giving
            ' "", and reading it back gives Text; DevExpress TextEdit keeps the object assigned to
            ' EditValue, so an Integer set there comes back as an Integer.
            Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString)
         End Set
      End Property

      Protected Overrides Sub ApplyProperties()
         MyBase.ApplyProperties()
         TextBox.ReadOnly = Properties.ReadOnly
         ' In DevExpress a MaxLength of 0 means no limit; here 0 or less gives the TextBox a cap
         ' of 32767 characters.
         TextBox.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
         If Properties.Appearance.Options.UseTextOptions Then
            Select Case Properties.Appearance.TextOptions.HAlignment
               Case HorzAlignment.Far : TextBox.TextAlign = HorizontalAlignment.Right
               Case HorzAlignment.Center : TextBox.TextAlign = HorizontalAlignment.Center
               Case Else : TextBox.TextAlign = HorizontalAlignment.Left
            End Select
         End If
      End Sub
   End Class

   ''' <summary>A text editor with buttons at its right; clicking one raises ButtonClick.</summary>
   Public Class ButtonEdit
      Inherits TextEdit
      Private ReadOnly lstButtons As New List(Of Button)
      Public Event ButtonClick As ButtonPressedEventHandler

      Public Sub New()
         MyBase.New(New RepositoryItemButtonEdit)
      End Sub

      Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
         Get
            Return CType(MyBase.Properties, RepositoryItemButtonEdit)
         End Get
      End Property

      ''' <summary>Whether an editor button is shown; derived editors may hide buttons they have no use for.</summary>
      Protected Overridable Function IsButtonShown(ByVal btn As EditorButton) As Boolean
         Return btn.Visible
      End Function

      Protected Overrides Sub ApplyProperties()
         MyBase.ApplyProperties()
         RefreshButtons()
      End Sub

      Protected Sub RefreshButtons()
         For Each btn As Button In lstButtons
            Controls.Remove(btn)
            btn.Dispose()
         Next
         lstButtons.Clear()
         For Each eb As EditorButton In Properties.Buttons
            If Not IsButtonShown(eb) Then Continue For
            ' Mono leaves out a caption that does not fit the client area less 4 px a side: the padding gives those back
            Dim btn As New Button With {.Dock = DockStyle.Right, .Width = 18, .TabStop = False, .Tag = eb, .Padding = New Padding(-4),
                                        .Text = If(eb.Caption <> "", eb.Caption, If(eb.Kind = ButtonPredefines.Combo, "v", "..."))}
            AddHandler btn.Click, Sub(s, e) OnButtonClick(New ButtonPressedEventArgs(CType(CType(s, Button).Tag, EditorButton)))
            lstButtons.Add(btn)
            Controls.Add(btn)
         Next
         Inner.BringToFront()
      End Sub

      Protected Overridable Sub OnButtonClick(ByVal e As ButtonPressedEventArgs)
         RaiseEvent ButtonClick(Me, e)
      End Sub

      ''' <summary>Clicks the editor button at nIndex, as the user does.</summary>
      Public Sub PerformClick(Optional ByVal nIndex As Integer = 0)
         OnButtonClick(New ButtonPressedEventArgs(Properties.Buttons(nIndex)))
      End Sub
   End Class

   ''' <summary>A check box editor; Properties.Caption is its text.</summary>
   Public Class CheckEdit
      Inherits BaseEdit
      Public Event CheckedChanged As EventHandler

      Public Sub New()
         MyBase.New(New RepositoryItemCheckEdit, New CheckBox)
         AddHandler CheckBox.CheckedChanged, Sub(s, e) OnCheckedChanged(e)
      End Sub

      Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
         Get
            Return CType(MyBase.Properties, RepositoryItemCheckEdit)
         End Get
      End Property

      Protected ReadOnly Property CheckBox As CheckBox
         Get
            Return CType(Inner, CheckBox)
         End Get
      End Property

      Public Property Checked As Boolean
         Get
            Return CheckBox.Checked
         End Get
         Set(ByVal value As Boolean)
            CheckBox.Checked = value
         End Set
      End Property

      Public Overrides Property EditValue As Object
         Get
            Return Checked
         End Get
         Set(ByVal value As Object)
            Checked = CBool(value)
         End Set
      End Property

      Protected Overridable Sub OnCheckedChanged(ByVal e As EventArgs)
         RaiseEvent CheckedChanged(Me, e)
      End Sub

      Protected Overrides Sub ApplyProperties()
         MyBase.ApplyProperties()
         CheckBox.Text = Properties.Caption
         CheckBox.AutoCheck = Not Properties.ReadOnly
      End Sub
   End Class

   ''' <summary>A drop-down list editor on a ComboBox.</summary>
   Public Class ComboBoxEdit
      Inherits BaseEdit
      Public Event SelectedIndexChanged As EventHandler

      Public Sub New()
         MyBase.New(New RepositoryItemComboBox, New ComboBox)
         AddHandler ComboBox.SelectedIndexChanged, Sub(s, e) OnSelectedIndexChanged(e)
         AddHandler Inner.TextChanged, Sub(s, e) OnTextChanged(e)
      End Sub

      Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
         Get
            Return CType(MyBase.Properties, RepositoryItemComboBox)
         End Get
      End Property

      Protected ReadOnly Property ComboBox As ComboBox
         Get
            Return CType(Inner, ComboBox)
         End Get
      End Property

      Public Property SelectedIndex As Integer
         Get
            Return ComboBox.SelectedIndex
         End Get
         Set(ByVal value As Integer)
            ComboBox.SelectedIndex = value
         End Set
      End Property

      <Browsable(True)>
      Public Overrides Property Text As String
         Get
            Return If(Inner Is Nothing, "", Inner.Text)
         End Get
         Set(ByVal value As String)
            If Inner IsNot Nothing Then Inner.Text = value
         End Set
      End Property

      Public Overrides Property EditValue As Object
         Get
            ' As in TextEdit, EditValue here is always the shown text, so whatever object was
            ' assigned comes back as a string.
            Return Text
         End Get
         Set(ByVal value As Object)
            Text = If(value Is Nothing, "", value.ToString)
         End Set
      End Property

      Protected Overridable Sub OnSelectedIndexChanged(ByVal e As EventArgs)
         RaiseEvent SelectedIndexChanged(Me, e)
      End Sub

      Protected Overrides Sub ApplyProperties()
         MyBase.ApplyProperties()
         ComboBox.MaxDropDownItems = Math.Max(1, Math.Min(100, Properties.DropDownRows))
         ' HideTextEditor, which in DevExpress hides the edit box and leaves only the buttons,
         ' here gives the same drop-down list with no typing as DisableTextEditor.
         ComboBox.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
         ' ReadOnly disables the inner ComboBox, so it is greyed and cannot take the focus; a
         ' read-only DevExpress ComboBoxEdit still takes the focus and lets its text be selected,
         ' but does not change it.
         ComboBox.Enabled = Not Properties.ReadOnly
      End Sub
   End Class

   ''' <summary>A panel whose Appearance gives its colour.</summary>
   Public Class PanelControl
      Inherits Panel
      Implements ISupportInitialize
      Private nBorder As BorderStyles = BorderStyles.Default
      Public ReadOnly Property Appearance As New AppearanceObject
      Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

      Public Sub New()
         AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
         MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      End Sub

      Protected Overridable Sub ApplyAppearance()
         If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
      End Sub

      Public Shadows Property BorderStyle As BorderStyles
         Get
            Return nBorder
         End Get
         Set(ByVal value As BorderStyles)
            nBorder = value
            Select Case value
               Case BorderStyles.NoBorder : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
               Case BorderStyles.Simple : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
               Case Else : MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End Select
         End Set
      End Property

      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
         ApplyAppearance()
      End Sub
   End Class

   ''' <summary>A framed panel with its caption (Text) on top, drawn with AppearanceCaption unless ShowCaption is False.</summary>
   Public Class GroupControl
      Inherits PanelControl
      Private bShowCaption As Boolean = True
      Public ReadOnly Property AppearanceCaption As New AppearanceObject

      Public Sub New()
         MyBase.BorderStyle = BorderStyles.NoBorder
         SetStyle(ControlStyles.ResizeRedraw, True)
         AddHandler AppearanceCaption.Changed, Sub(s, e) Invalidate()
      End Sub

      Public Property ShowCaption As Boolean
         Get
            Return bShowCaption
         End Get
         Set(ByVal value As Boolean)
            bShowCaption = value
            Invalidate()
         End Set
      End Property

      Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
         MyBase.OnTextChanged(e)
         Invalidate()
      End Sub

      ''' <summary>Where the children are laid out: inside the frame, below the caption band.</summary>
      Public Overrides ReadOnly Property DisplayRectangle As Rectangle
         Get
            Dim nTop As Integer = If(bShowCaption, If(AppearanceCaption.Font, Font).Height + 6, 2)
            Return New Rectangle(2, nTop, Math.Max(0, ClientSize.Width - 4), Math.Max(0, ClientSize.Height - nTop - 2))
         End Get
      End Property

      Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
         MyBase.OnPaint(e)
         Dim rc As Rectangle = DisplayRectangle
         If bShowCaption Then
            Dim fnt As Font = If(AppearanceCaption.Font, Font)
            TextRenderer.DrawText(e.Graphics, Text, fnt, New Point(4, (rc.Top - fnt.Height) \ 2), If(AppearanceCaption.Options.UseForeColor, AppearanceCaption.ForeColor, ForeColor))
         End If
         ControlPaint.DrawBorder(e.Graphics, Rectangle.Inflate(rc, 1, 1), SystemColors.ControlDark, ButtonBorderStyle.Solid)
      End Sub
   End Class
End Namespace
