Imports System.ComponentModel
Imports System.Globalization

''' <summary>A label; NTSDbField names the "TABLE.column" it shows when the form binds its data.</summary>
Public Class NTSLabel
   Inherits Label
   Private Shared ReadOnly oTip As New ToolTip
   Private strTooltip As String = ""
   Public Property NTSDbField As String = ""

   Public Property Tooltip As String
      Get
         Return strTooltip
      End Get
      Set(ByVal value As String)
         strTooltip = If(value, "")
         oTip.SetToolTip(Me, strTooltip)
      End Set
   End Property
End Class

''' <summary>
''' What the three text boxes share: the caption and menu given by NTSSetParam*, the zoom table and its button, the
''' value on Enter (NTSTextEnter, NTSOldValue), the check of the value when the box is left (an invalid value is
''' reported and the old one put back) and ValidatedAndChanged.
''' </summary>
Public MustInherit Class NTSTextBox
   Inherits DevExpress.XtraEditors.ButtonEdit
   Protected oMenu As CLE__MENU
   Protected strCaption As String = ""
   Private nZoomTable As Integer
   Private bForzaVisZoom As Boolean
   Private bInZoom As Boolean
   Private strTextEnter As String = ""
   Public Property NTSDbField As String = ""
   Public Property NTSOldValue As String = ""
   Public Property nMaxLen As Integer
   Public Event NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs)
   Public Event ValidatedAndChanged(ByVal sender As Object, ByVal e As EventArgs)

   ''' <summary>Table number of the zoom (0 = none); the zoom button shows when there is one.</summary>
   Public Property NTSZoomTable As Integer
      Get
         Return nZoomTable
      End Get
      Set(ByVal value As Integer)
         nZoomTable = value
         RefreshButtons()
      End Set
   End Property

   Public Property NTSForzaVisZoom As Boolean
      Get
         Return bForzaVisZoom
      End Get
      Set(ByVal value As Boolean)
         bForzaVisZoom = value
         RefreshButtons()
      End Set
   End Property

   Public ReadOnly Property NTSTextEnter As String
      Get
         Return strTextEnter
      End Get
   End Property

   ''' <summary>True while the NTSZoomGest handlers run.</summary>
   Public ReadOnly Property NTSInZoom_gest As Boolean
      Get
         Return bInZoom
      End Get
   End Property

   ''' <summary>Text as read from the database: it becomes the value the next change is measured from.</summary>
   Public Property NTSTextDB As String
      Get
         Return Text
      End Get
      Set(ByVal value As String)
         Text = value
         strTextEnter = Text
         NTSOldValue = Text
      End Set
   End Property

   ''' <summary>True when the form handles NTSZoomGest of this field (it opens the record of the code).</summary>
   Public ReadOnly Property NTSHasZoomGest As Boolean
      Get
         Return NTSZoomGestEvent IsNot Nothing
      End Get
   End Property

   Public Sub NTSRaiseZoomGest(ByRef e As NTSEventArgs)
      bInZoom = True
      Try
         RaiseEvent NTSZoomGest(Me, e)
      Finally
         bInZoom = False
      End Try
   End Sub

   Public Overridable Sub NTSSetParamTabe(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal nTable As Integer, Optional ByVal bAllowEmpty As Boolean = False)
      oMenu = Menu
      strCaption = strCapt
      NTSZoomTable = nTable
   End Sub

   Protected Overrides Function IsButtonShown(ByVal btn As DevExpress.XtraEditors.Controls.EditorButton) As Boolean
      Return btn.Visible AndAlso (bForzaVisZoom OrElse nZoomTable <> 0)
   End Function

   ''' <summary>Checks strText and turns it into the form it is shown in; False with strErr when it is not valid.</summary>
   Protected MustOverride Function NTSNormalize(ByRef strText As String, ByRef strErr As String) As Boolean

   Protected Overrides Sub OnEnter(ByVal e As EventArgs)
      strTextEnter = Text
      NTSOldValue = Text
      MyBase.OnEnter(e)
   End Sub

   Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
      Dim strText As String = Text
      Dim strErr As String = ""
      If NTSNormalize(strText, strErr) Then
         If strText <> Text Then SetTextKeepOld(strText)
      Else
         If oMenu IsNot Nothing Then oMenu.App.MsgBoxErr(If(strCaption <> "", strCaption & ": ", "") & strErr)
         SetTextKeepOld(NTSOldValue)
      End If
      MyBase.OnValidating(e)
   End Sub

   ''' <summary>ValidatedAndChanged (when the text changed) comes before Validated.</summary>
   Protected Overrides Sub OnValidated(ByVal e As EventArgs)
      If Text <> strTextEnter Then
         strTextEnter = Text
         RaiseEvent ValidatedAndChanged(Me, EventArgs.Empty)
      End If
      MyBase.OnValidated(e)
      strTextEnter = Text
      NTSOldValue = Text
   End Sub
End Class

''' <summary>A number box: accepts numbers in its range, shows them with NTSFormat.</summary>
Public Class NTSTextBoxNum
   Inherits NTSTextBox
   Private strFormat As String = ""
   Private dMin As Decimal = -999999999999999D
   Private dMax As Decimal = 999999999999999D

   Public Sub New()
      nMaxLen = 15
   End Sub

   Public Property NTSFormat As String
      Get
         Return strFormat
      End Get
      Set(ByVal value As String)
         strFormat = If(value, "")
         SetTextKeepOld(FormatNum(Text))
      End Set
   End Property

   ''' <summary>(oMenu, caption[, format, integer digits, minimum, maximum]).</summary>
   Public Sub NTSSetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String, Optional ByVal strFormato As String = "0",
                          Optional ByVal nDigits As Integer = 15, Optional ByVal dMinimo As Decimal = -999999999999999D,
                          Optional ByVal dMassimo As Decimal = 999999999999999D)
      oMenu = Menu
      strCaption = strCapt
      nMaxLen = nDigits
      dMin = dMinimo
      dMax = dMassimo
      NTSFormat = strFormato
   End Sub

   Public Overrides Sub NTSSetParamTabe(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal nTable As Integer, Optional ByVal bAllowEmpty As Boolean = False)
      NTSSetParam(Menu, strCapt, "0", 9, 0, 999999999)
      Properties.MaxLength = 9
      MyBase.NTSSetParamTabe(Menu, strCapt, nTable, bAllowEmpty)
   End Sub

   Public Property TextDec As Decimal
      Get
         Dim d As Decimal
         Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d)
         Return d
      End Get
      Set(ByVal value As Decimal)
         Text = value.ToString(CultureInfo.CurrentCulture)
      End Set
   End Property

   Public Property TextInt As Integer
      Get
         Return CInt(Math.Truncate(TextDec))
      End Get
      Set(ByVal value As Integer)
         TextDec = value
      End Set
   End Property

   <Browsable(True)>
   Public Overrides Property Text As String
      Get
         Return MyBase.Text
      End Get
      Set(ByVal value As String)
         MyBase.Text = FormatNum(value)
      End Set
   End Property

   Private Function FormatNum(ByVal strText As String) As String
      Dim d As Decimal
      If strFormat = "" OrElse Not Decimal.TryParse(strText, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return strText
      Return d.ToString(strFormat, CultureInfo.CurrentCulture)
   End Function

   Private ReadOnly Property HasDecimals As Boolean
      Get
         Return strFormat.Contains(".")
      End Get
   End Property

   Protected Overrides Function NTSNormalize(ByRef strText As String, ByRef strErr As String) As Boolean
      Dim d As Decimal
      If strText.Trim = "" Then strText = "0"
      If Not Decimal.TryParse(strText, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
         strErr = "valore numerico non valido"
         Return False
      End If
      If d < dMin OrElse d > dMax Then
         strErr = "il valore deve essere compreso tra " & dMin.ToString(CultureInfo.CurrentCulture) & " e " & dMax.ToString(CultureInfo.CurrentCulture)
         Return False
      End If
      If nMaxLen > 0 AndAlso Math.Truncate(Math.Abs(d)).ToString(CultureInfo.InvariantCulture).Length > nMaxLen Then
         strErr = "il valore può avere al massimo " & nMaxLen & " cifre intere"
         Return False
      End If
      strText = FormatNum(d.ToString(CultureInfo.CurrentCulture))
      Return True
   End Function

   ''' <summary>Only digits, the sign (when the range allows it) and the separators get in; "." stands for the decimal separator.</summary>
   Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
      Dim nfi As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
      If e.KeyChar = "."c AndAlso HasDecimals AndAlso nfi.NumberDecimalSeparator <> "." Then e.KeyChar = nfi.NumberDecimalSeparator(0)
      Dim s As String = e.KeyChar.ToString
      If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse (s = nfi.NegativeSign AndAlso dMin < 0) OrElse
              (s = nfi.NumberDecimalSeparator AndAlso HasDecimals) OrElse s = nfi.NumberGroupSeparator) Then e.Handled = True
      MyBase.OnKeyPress(e)
   End Sub
End Class

''' <summary>A text box that keeps at most nMaxLen characters.</summary>
Public Class NTSTextBoxStr
   Inherits NTSTextBox

   ''' <summary>(oMenu, caption, maximum length[, empty allowed]).</summary>
   Public Sub NTSSetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal nMaxLength As Integer, Optional ByVal bAllowEmpty As Boolean = False)
      oMenu = Menu
      strCaption = strCapt
      nMaxLen = nMaxLength
      Properties.MaxLength = nMaxLength
   End Sub

   Protected Overrides Function NTSNormalize(ByRef strText As String, ByRef strErr As String) As Boolean
      If nMaxLen > 0 AndAlso strText.Length > nMaxLen Then strText = strText.Substring(0, nMaxLen)
      Return True
   End Function
End Class

''' <summary>A date box: accepts dates (dd/MM/yyyy, or ddMMyy / ddMMyyyy typed as digits) within its range.</summary>
Public Class NTSTextBoxData
   Inherits NTSTextBox
   Private bAllowEmpty As Boolean = True
   Private dtMin As Date = #1/1/1900#
   Private dtMax As Date = #12/31/2099#

   ''' <summary>(oMenu, caption, empty allowed[, "D", first date, last date]).</summary>
   Public Sub NTSSetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal bVuotoAmmesso As Boolean, Optional ByVal strFormato As String = "D",
                          Optional ByVal dMinimo As Date = #1/1/1900#, Optional ByVal dMassimo As Date = #12/31/2099#)
      oMenu = Menu
      strCaption = strCapt
      bAllowEmpty = bVuotoAmmesso
      dtMin = dMinimo.Date
      dtMax = dMassimo.Date
   End Sub

   <Browsable(True)>
   Public Overrides Property Text As String
      Get
         Return MyBase.Text
      End Get
      Set(ByVal value As String)
         Dim dt As Date
         MyBase.Text = If(ParseDate(value, dt), dt.ToString("dd/MM/yyyy"), value)
      End Set
   End Property

   Private Shared Function ParseDate(ByVal strText As String, ByRef dt As Date) As Boolean
      Dim s As String = If(strText, "").Trim
      If s <> "" AndAlso s.All(AddressOf Char.IsDigit) Then
         Select Case s.Length
            Case 4 : s &= Date.Today.Year.ToString
            Case 6, 8
            Case Else : Return False
         End Select
         Return Date.TryParseExact(s, If(s.Length = 6, "ddMMyy", "ddMMyyyy"), CultureInfo.CurrentCulture, DateTimeStyles.None, dt)
      End If
      Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, dt)
   End Function

   Protected Overrides Function NTSNormalize(ByRef strText As String, ByRef strErr As String) As Boolean
      Dim dt As Date
      If strText.Trim = "" Then
         strText = ""
         strErr = "la data è obbligatoria"
         Return bAllowEmpty
      End If
      If Not ParseDate(strText, dt) Then
         strErr = "data non valida"
         Return False
      End If
      If dt.Date < dtMin OrElse dt.Date > dtMax Then
         strErr = "la data deve essere compresa tra " & dtMin.ToString("dd/MM/yyyy") & " e " & dtMax.ToString("dd/MM/yyyy")
         Return False
      End If
      strText = dt.ToString("dd/MM/yyyy")
      Return True
   End Function
End Class

''' <summary>A push button; ImagePath shows the image of that file when it exists.</summary>
Public Class NTSButton
   Inherits Button
   Private strImagePath As String = ""
   Public Property ImageText As String = ""

   Public Property ImagePath As String
      Get
         Return strImagePath
      End Get
      Set(ByVal value As String)
         strImagePath = If(value, "")
         If strImagePath <> "" AndAlso IO.File.Exists(strImagePath) Then Image = Image.FromFile(strImagePath)
      End Set
   End Property

   Public Property NTSContextMenu As ContextMenuStrip
      Get
         Return ContextMenuStrip
      End Get
      Set(ByVal value As ContextMenuStrip)
         ContextMenuStrip = value
      End Set
   End Property

   ''' <summary>
   ''' Mono lays the caption out in the padded client area less 4 px a side and leaves out a line taller than that:
   ''' a low button (20 px) gets a negative vertical padding that makes room for one line, centred as before.
   ''' </summary>
   Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
      Dim n As Integer = Math.Max(0, (Font.Height + 10 - ClientSize.Height + 1) \ 2)
      If Padding.Top <> -n Then Padding = New Padding(0, -n, 0, -n)
      MyBase.OnLayout(e)
   End Sub
End Class

''' <summary>
''' A check box whose value is a text: NTSText holds NTSCheckValue when checked and NTSUnCheckValue when not, and is
''' what the form binds to the NTSDbField column.
''' </summary>
Public Class NTSCheckBox
   Inherits DevExpress.XtraEditors.CheckEdit
   Protected oMenu As CLE__MENU
   Protected strCaption As String = ""
   Private strCheck As String = "S"
   Private strUnCheck As String = "N"
   Public ReadOnly Property NTSText As New NTSCheckText

   ''' <summary>The text side of an NTSCheckBox (hidden).</summary>
   Public Class NTSCheckText
      Inherits TextBox
      Public Property NTSDbField As String = ""
   End Class

   Public Sub New()
      NTSText.Visible = False
      Controls.Add(NTSText)
      NTSText.Text = strUnCheck
      AddHandler NTSText.TextChanged, Sub(s, e) Checked = (NTSText.Text = strCheck)
   End Sub

   Public Property NTSCheckValue As String
      Get
         Return strCheck
      End Get
      Set(ByVal value As String)
         strCheck = value
         SyncText()
      End Set
   End Property

   Public Property NTSUnCheckValue As String
      Get
         Return strUnCheck
      End Get
      Set(ByVal value As String)
         strUnCheck = value
         SyncText()
      End Set
   End Property

   Public Sub NTSSetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
      oMenu = Menu
      strCaption = strCapt
      strCheck = strCheckValue
      NTSUnCheckValue = strUnCheckValue
   End Sub

   Private Sub SyncText()
      Dim s As String = If(Checked, strCheck, strUnCheck)
      If NTSText.Text = s Then Return
      NTSText.Text = s
      ' NTSText never takes the focus, so its column is written here rather than on its validation.
      For Each b As Binding In NTSText.DataBindings
         Dim bm As BindingManagerBase = b.BindingManagerBase
         If bm IsNot Nothing AndAlso bm.Count > 0 AndAlso TypeOf bm.Current Is DataRowView Then CType(bm.Current, DataRowView)(b.BindingMemberInfo.BindingField) = s
      Next
   End Sub

   Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
      SyncText()
      MyBase.OnCheckedChanged(e)
   End Sub
End Class

''' <summary>A drop-down list filled from DataSource (DisplayMember shown, ValueMember as SelectedValue).</summary>
Public Class NTSComboBox
   Inherits DevExpress.XtraEditors.ComboBoxEdit
   Private objDataSource As Object
   Private strDisplay As String = ""
   Private strValue As String = ""
   Private ReadOnly lstValues As New List(Of Object)
   Protected strCaption As String = ""
   Public Property NTSDbField As String = ""
   Public Event SelectedValueChanged As EventHandler

   Public Sub NTSSetParam(ByVal strCapt As String)
      strCaption = strCapt
   End Sub

   Public Property DataSource As Object
      Get
         Return objDataSource
      End Get
      Set(ByVal value As Object)
         objDataSource = value
         FillItems()
      End Set
   End Property

   Public Property DisplayMember As String
      Get
         Return strDisplay
      End Get
      Set(ByVal value As String)
         strDisplay = If(value, "")
         FillItems()
      End Set
   End Property

   Public Property ValueMember As String
      Get
         Return strValue
      End Get
      Set(ByVal value As String)
         strValue = If(value, "")
         FillItems()
      End Set
   End Property

   ''' <summary>Value of the selected item (Nothing when none); set with a value, compared as text.</summary>
   Public Property SelectedValue As Object
      Get
         Return If(SelectedIndex >= 0 AndAlso SelectedIndex < lstValues.Count, lstValues(SelectedIndex), Nothing)
      End Get
      Set(ByVal value As Object)
         Dim s As String = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString)
         SelectedIndex = lstValues.FindIndex(Function(o) If(o Is Nothing OrElse IsDBNull(o), "", o.ToString) = s)
      End Set
   End Property

   Private Shared Function MemberOf(ByVal item As Object, ByVal strMember As String) As Object
      If strMember = "" Then Return item
      Dim pd As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(strMember, True)
      Return If(pd Is Nothing, item, pd.GetValue(item))
   End Function

   Private Sub FillItems()
      Dim objSel As Object = SelectedValue
      ComboBox.Items.Clear()
      lstValues.Clear()
      Dim lst As IEnumerable = If(TypeOf objDataSource Is DataTable, CType(objDataSource, DataTable).DefaultView, TryCast(objDataSource, IEnumerable))
      If lst IsNot Nothing Then
         For Each item As Object In lst
            ComboBox.Items.Add(Convert.ToString(MemberOf(item, strDisplay)))
            lstValues.Add(MemberOf(item, strValue))
         Next
      End If
      If objSel IsNot Nothing Then SelectedValue = objSel
      If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf SelectFirst))
   End Sub

   ''' <summary>As a bound ComboBox does, the list selects its first item once the code that fills it has chosen none.</summary>
   Private Sub SelectFirst()
      If Not IsDisposed AndAlso SelectedIndex < 0 AndAlso lstValues.Count > 0 Then SelectedIndex = 0
   End Sub

   Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
      MyBase.OnHandleCreated(e)
      BeginInvoke(New MethodInvoker(AddressOf SelectFirst))
   End Sub

   Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
      MyBase.OnSelectedIndexChanged(e)
      RaiseEvent SelectedValueChanged(Me, e)
   End Sub
End Class

''' <summary>A panel; NTSActiveTrasparency lets the form's background show through it.</summary>
Public Class NTSPanel
   Inherits DevExpress.XtraEditors.PanelControl
   Private bTrasparency As Boolean

   Public Property NTSActiveTrasparency As Boolean
      Get
         Return bTrasparency
      End Get
      Set(ByVal value As Boolean)
         bTrasparency = value
         ApplyAppearance()
      End Set
   End Property

   Protected Overrides Sub ApplyAppearance()
      MyBase.ApplyAppearance()
      If bTrasparency Then BackColor = Color.Transparent
   End Sub
End Class

Public Class NTSGroupBox
   Inherits DevExpress.XtraEditors.GroupControl
End Class

''' <summary>The file open dialog of the suite (OpenFileDialog can not be inherited).</summary>
Public Class NTSOpenFileDialog
   Implements IDisposable
   Private ReadOnly dlg As New OpenFileDialog
   Public Property oMenu As CLE__MENU

   Public Property CheckFileExists As Boolean
      Get
         Return dlg.CheckFileExists
      End Get
      Set(ByVal value As Boolean)
         dlg.CheckFileExists = value
      End Set
   End Property

   Public Property Filter As String
      Get
         Return dlg.Filter
      End Get
      Set(ByVal value As String)
         dlg.Filter = value
      End Set
   End Property

   Public Property FileName As String
      Get
         Return dlg.FileName
      End Get
      Set(ByVal value As String)
         dlg.FileName = value
      End Set
   End Property

   Public Function ShowDialog() As DialogResult
      Return dlg.ShowDialog()
   End Function

   Public Sub Dispose() Implements IDisposable.Dispose
      dlg.Dispose()
   End Sub
End Class
