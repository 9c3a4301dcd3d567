Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' Base form of every program of the suite: company and menu objects, first activation, Enter as Tab, zoom (F5)
''' hand-off, the record's context menu, help (F1), data binding of the NTS controls and the hooks of the customisation layer.
''' </summary>
Public Class FRM__CHIL
   Inherits Form

   ''' <summary>Appearance of the popup and auto windows that the designer code sets.</summary>
   Public Class NTSFormLook
      Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
      Public Property ClientSize As Size
   End Class

   Public oApp As CLE__APP
   Public oMenu As CLE__MENU
   Public Property DittaCorrente As String = ""
   Public Property GctlTipoDoc As String = ""
   Public Property CustomClass As Object
   Public ReadOnly Property frmPopup As New NTSFormLook
   Public ReadOnly Property frmAuto As New NTSFormLook
   Public ReadOnly Property dttSmartArt As New DataTable
   Public Property NTSLastControlFocussed As Control

   ' Set by the preloading of a program (never here) and read by the Load handlers.
   Protected bPreload As Boolean = False
   ' Options that the forms read from the settings.
   Protected bProteggiCancReg As Boolean = False
   ' Remoting of the entity (CLE__MENU.Remoting) and the customisation script handed to it.
   Protected bRemoting As Boolean = False
   Protected strRemoteServer As String = ""
   Protected strRemotePort As String = ""
   Protected oScript As Object = Nothing
   ' True while a grid adds rows on its own (the forms skip their row handlers meanwhile).
   Protected GRIAGG_Running As Boolean = False

   Private bActivatedFirst As Boolean = False
   Private bEnterComeTab As Boolean = True
   Private bNotEmulateTabNow As Boolean = False

   Public Event ActivatedFirst(ByVal sender As Object, ByVal e As EventArgs)

   Public Sub New()
      MyBase.New()
      KeyPreview = True
   End Sub

   Public ReadOnly Property NTSActiveFirstOccured As Boolean
      Get
         Return bActivatedFirst
      End Get
   End Property

   Protected Overrides Sub OnLoad(ByVal e As EventArgs)
      MyBase.OnLoad(e)
      ' The button of a zoomable editor asks the form for its zoom, as F5 does; a field entered becomes the last one focused.
      For Each ctrl As Control In NTSAllControls(Me)
         If NTSIsField(ctrl) Then AddHandler ctrl.Enter, AddressOf NTSControlEnter
         If TypeOf ctrl Is DevExpress.XtraEditors.ButtonEdit AndAlso ctrl.GetType.GetProperty("NTSZoomTable") IsNot Nothing Then
            AddHandler CType(ctrl, DevExpress.XtraEditors.ButtonEdit).ButtonClick, AddressOf NTSEditorButtonClick
         End If
         NTSSetMenuZoomGest(ctrl)
      Next
   End Sub

   ''' <summary>
   ''' Context menu of a field, or of a grid's columns, whose record the form opens (NTSZoomGest handled): "Apri" raises
   ''' NTSZoomGest with TipoEvento "OPEN" (read-only), "Modifica" with "" (for editing). A right click on a grid focuses its cell first.
   ''' </summary>
   Private Sub NTSSetMenuZoomGest(ByVal ctrl As Control)
      Dim grv As NTSGridView = TryCast(TryCast(ctrl, NTSGrid)?.MainView, NTSGridView)
      If grv Is Nothing Then
         If Not TypeOf ctrl Is NTSTextBox OrElse Not CType(ctrl, NTSTextBox).NTSHasZoomGest Then Return
      ElseIf Not grv.Columns.OfType(Of NTSGridColumn).Any(Function(c) c.NTSHasZoomGest) Then
         Return
      End If
      Dim cms As New ContextMenuStrip
      For Each strTipo As String In {"OPEN", ""}
         Dim strEvento As String = strTipo
         cms.Items.Add(If(strEvento = "OPEN", "Apri", "Modifica"), Nothing,
                       Sub()
                          Dim oTarget As Object = NTSZoomGestTarget(ctrl)
                          If oTarget IsNot Nothing Then oTarget.NTSRaiseZoomGest(New NTSEventArgs(strEvento, ""))
                       End Sub)
      Next
      AddHandler cms.Opening, Sub(s, e) e.Cancel = NTSZoomGestTarget(ctrl) Is Nothing
      ctrl.ContextMenuStrip = cms
      ' The inner text box and grid take the right click: they show this menu instead of their own.
      For Each c As Control In ctrl.Controls
         c.ContextMenu = Nothing
         c.ContextMenuStrip = cms
         Dim dgv As DataGridView = TryCast(c, DataGridView)
         If dgv IsNot Nothing Then
            AddHandler dgv.CellMouseDown, Sub(s, e) If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then dgv.CurrentCell = dgv(e.ColumnIndex, e.RowIndex)
         End If
      Next
   End Sub

   ''' <summary>The field, or the focused grid column, whose NTSZoomGest the context menu raises (Nothing when it has none).</summary>
   Private Function NTSZoomGestTarget(ByVal ctrl As Control) As Object
      Dim grv As NTSGridView = TryCast(TryCast(ctrl, NTSGrid)?.MainView, NTSGridView)
      If grv Is Nothing Then Return ctrl
      Dim col As NTSGridColumn = TryCast(grv.FocusedColumn, NTSGridColumn)
      Return If(col IsNot Nothing AndAlso col.NTSHasZoomGest, col, Nothing)
   End Function

   Private Sub NTSEditorButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
      CType(sender, Control).Focus()
      OnKeyDown(New KeyEventArgs(Keys.F5))
   End Sub

   Protected Overrides Sub OnActivated(ByVal e As EventArgs)
      MyBase.OnActivated(e)
      NTSActivatedFirst()
   End Sub

   ' Without a window manager the form is shown but never activated: the first showing counts as well.
   Protected Overrides Sub OnShown(ByVal e As EventArgs)
      MyBase.OnShown(e)
      NTSActivatedFirst()
   End Sub

   Private Sub NTSActivatedFirst()
      If Not bActivatedFirst Then
         bActivatedFirst = True
         ' The first activation is the start of the program: meanwhile CLE__MENU.CambioDitta keeps the company handed.
         If oMenu IsNot Nothing Then oMenu.nProgrammiInAvvio += 1
         Try
            RaiseEvent ActivatedFirst(Me, EventArgs.Empty)
         Finally
            If oMenu IsNot Nothing Then oMenu.nProgrammiInAvvio -= 1
         End Try
      End If
   End Sub

   Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
      bNotEmulateTabNow = False
      MyBase.OnKeyDown(e)
      ' F1 shows the help: Mono raises HelpRequested on the focused control alone, the key reaches the form.
      If Not e.Handled AndAlso e.KeyData = Keys.F1 Then
         e.Handled = True
         NTSGuida()
      End If
      If e.Handled OrElse e.KeyCode <> Keys.Enter OrElse e.Modifiers <> Keys.None Then Return
      If Not bEnterComeTab OrElse bNotEmulateTabNow Then Return
      Dim ctrl As Control = NTSFindControlFocused(Me)
      If ctrl Is Nothing OrElse TypeOf ctrl Is ButtonBase OrElse TypeOf ctrl Is DevExpress.XtraGrid.GridControl Then Return
      If TypeOf ctrl Is TextBoxBase AndAlso CType(ctrl, TextBoxBase).Multiline Then Return
      e.Handled = True
      e.SuppressKeyPress = True
      SelectNextControl(ctrl, True, True, True, True)
   End Sub

   ''' <summary>
   ''' Opens the help window with the program's page, Help\(program).txt beside the program; a program with no page
   ''' says so.
   ''' </summary>
   Private Sub NTSGuida()
      Dim strProgramma As String = [GetType]().Name
      Dim strFile As String = IO.Path.Combine(oApp.ServerDir, "Help", strProgramma & ".txt")
      If Not IO.File.Exists(strFile) Then
         oApp.MsgBoxInfo("Nessuna guida disponibile per il programma " & strProgramma & ".")
         Return
      End If
      NTSBigBox(IO.File.ReadAllText(strFile), "Guida - " & strProgramma, 0, True, False, False)
   End Sub

   ' Closing validates the focused field only (Mono validates every field of the form, hidden ones too).
   Private bInChiusura As Boolean = False

   Protected Overrides Sub WndProc(ByRef m As Message)
      bInChiusura = m.Msg = &H10
      Try
         MyBase.WndProc(m)
      Finally
         bInChiusura = False
      End Try
   End Sub

   Public Overrides Function ValidateChildren() As Boolean
      If bInChiusura Then Return ActiveControl Is Nothing OrElse Not ActiveControl.Visible OrElse Validate()
      Return MyBase.ValidateChildren()
   End Function

   ''' <summary>The last field (editor or grid) that had the focus: a button clicked afterwards leaves it.</summary>
   Private Sub NTSControlEnter(ByVal sender As Object, ByVal e As EventArgs)
      NTSLastControlFocussed = CType(sender, Control)
   End Sub

   ''' <summary>Enter stops moving the focus to the next field on this form.</summary>
   Public Sub NTSDisableEnterComeTab()
      bEnterComeTab = False
   End Sub

   ''' <summary>The Enter being handled does not move the focus.</summary>
   Public Sub NTSKeyDownEnterNotEmulateTabNow()
      bNotEmulateTabNow = True
   End Sub

   Public Sub InitControlsBeginEndInit(ByVal frm As Form, ByVal bEnd As Boolean)
      If bEnd Then frm.ResumeLayout(True) Else frm.SuspendLayout()
   End Sub

   ''' <summary>Runs the customisation script of the event; no script is installed in this build.</summary>
   Public Sub NTSScriptExec(ByVal strEvent As String, ByVal frm As Form, ByVal oParam As Object)
      If oScript IsNot Nothing Then CallByName(oScript, strEvent, CallType.Method, frm, oParam)
   End Sub

   ' Role rules and per-user default values are kept by the suite's user administration, which is not part of
   ' this build: no control carries one, so the controls stay as the form set them.
   Public Sub GctlSetRoules()
   End Sub

   Public Sub GctlApplicaDefaultValue(ByVal bSoloNuovi As Boolean)
   End Sub

   Public Function GctlControllaOutNotEqual() As Boolean
      Return True
   End Function

   ''' <summary>Shows a control, a column, a bar item or a view and, unless bSoloVisibilita, enables it.</summary>
   Public Sub GctlSetVisEnab(ByVal oCtrl As Object, ByVal bSoloVisibilita As Boolean)
      If oCtrl Is Nothing Then Return
      If oCtrl.GetType.GetProperty("Visible") IsNot Nothing Then oCtrl.Visible = True
      If Not bSoloVisibilita AndAlso oCtrl.GetType.GetProperty("Enabled") IsNot Nothing Then oCtrl.Enabled = True
   End Sub

   ''' <summary>Keeps the column widths and order of the form's grids in the settings.</summary>
   Public Sub GctlSaveConfigGrid()
      For Each grid As Control In NTSAllControls(Me)
         Dim grv As NTSGridView = TryCast(TryCast(grid, NTSGrid)?.MainView, NTSGridView)
         If grv Is Nothing Then Continue For
         For Each col As DevExpress.XtraGrid.Columns.GridColumn In grv.Columns
            oMenu.SaveSettingBus(Name, "GRIGLIE", grv.Name, col.Name, col.VisibleIndex & ";" & col.Width, " ", "NS.", "...", "...")
         Next
      Next
   End Sub

   ''' <summary>Numbers the tab stops of each container from top to bottom, left to right.</summary>
   Public Sub NTSCorreggiTabIndex(ByVal frm As Control)
      Dim i As Integer = 0
      For Each ctrl As Control In frm.Controls.Cast(Of Control).OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left)
         ctrl.TabIndex = i
         i += 1
         If ctrl.HasChildren Then NTSCorreggiTabIndex(ctrl)
      Next
   End Sub

   Public Function NTSNewFormModal(ByVal strFormName As String) As Form
      Return CType(Activator.CreateInstance(GetType(FRM__CHIL).Assembly.GetType("SytaVan." & strFormName, True, True)), Form)
   End Function

   ''' <summary>Creates the business entity strBeName ("BECGPRIN" is CLECGPRIN) into oDll.</summary>
   Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strBnName As String, ByVal strBeName As String,
                                  ByRef oDll As Object, ByRef strErrMsg As String, ByVal bRemoto As Boolean, ByVal strServer As String, ByVal strPort As String) As Boolean
      Dim tp As Type = GetType(FRM__CHIL).Assembly.GetType("SytaVan.CLE" & strBeName.Substring(2), False, True)
      If tp Is Nothing Then
         strErrMsg = strBeName
         Return False
      End If
      oDll = Activator.CreateInstance(tp)
      Return True
   End Function

   ''' <summary>
   ''' True when an entity's event is for this form: it is not disposed and no other form of the program is open
   ''' modally above it (the dialogs share the entity of the form that opened them).
   ''' </summary>
   Public Function IsMyThrowRemoteEvent() As Boolean
      If IsDisposed Then Return False
      Dim frmTop As Form = Nothing
      For Each frm As Form In Application.OpenForms
         If TypeOf frm Is FRM__CHIL AndAlso frm.Modal AndAlso frm.Visible Then frmTop = frm
      Next
      Return frmTop Is Nothing OrElse frmTop Is Me
   End Function

   ''' <summary>Generic messages of the entities: "MSGBOXERR:text" and "MSGBOXINF:text" parts are shown.</summary>
   Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
      If Not IsMyThrowRemoteEvent() Then Return
      For Each strPart As String In e.TipoEvento.Split("|"c)
         If strPart.StartsWith("MSGBOXERR:") Then oApp.MsgBoxErr(strPart.Substring(10))
         If strPart.StartsWith("MSGBOXINF:") Then oApp.MsgBoxInfo(strPart.Substring(10))
      Next
   End Sub

   ''' <summary>Rows of an account table whose description starts with strDescr, for autocompletion.</summary>
   Public Overridable Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
      If Not strTabName.StartsWith("ANAGRA") Then Return False
      Dim strTipo As String = If(strTabName.EndsWith("_CLI"), "C", If(strTabName.EndsWith("_FOR"), "F", If(strTabName.EndsWith("_SOT"), "S", "")))
      dsOut = New DataSet
      dsOut.Tables.Add(oApp.DbQuery("SELECT an_conto, an_descr1 FROM ANAGRA WHERE codditt = @p0 AND an_descr1 LIKE @p1 AND (@p2 = '' OR an_tipo = @p2) ORDER BY an_descr1",
                                    DittaCorrente, strDescr & "%", strTipo))
      Return dsOut.Tables(0).Rows.Count > 0
   End Function

   ''' <summary>The control that holds the focus, looking inside the containers.</summary>
   Public Function NTSFindControlFocused(ByVal frm As Form) As Control
      Dim ctrl As Control = frm.ActiveControl
      While ctrl IsNot Nothing AndAlso TypeOf ctrl Is ContainerControl AndAlso Not NTSIsField(ctrl) AndAlso CType(ctrl, ContainerControl).ActiveControl IsNot Nothing
         ctrl = CType(ctrl, ContainerControl).ActiveControl
      End While
      ' An inner part of an editor or a grid stands for the editor or the grid.
      Dim parent As Control = ctrl
      While parent IsNot Nothing
         If NTSIsField(parent) Then Return parent
         parent = parent.Parent
      End While
      Return ctrl
   End Function

   Private Shared Function NTSIsField(ByVal ctrl As Control) As Boolean
      Return TypeOf ctrl Is DevExpress.XtraEditors.BaseEdit OrElse TypeOf ctrl Is DevExpress.XtraGrid.GridControl
   End Function

   ''' <summary>The control a zoom acts on: the focused one, else the last one that had the focus.</summary>
   Public Function NTSFindControlForZoom() As Control
      Dim ctrl As Control = NTSFindControlFocused(Me)
      If ctrl Is Nothing OrElse Not NTSIsField(ctrl) Then ctrl = NTSLastControlFocussed
      Return ctrl
   End Function

   ''' <summary>Prepares the zoom parameters: a value that is not a code is the text the lookup starts from.</summary>
   Public Sub SetFastZoom(ByVal strValue As String, ByRef oParam As CLE__PATB)
      If strValue.Trim <> "" AndAlso Not IsNumeric(strValue) Then oParam.strDescr = strValue.Trim
   End Sub

   ''' <summary>
   ''' Zoom of the focused field: its NTSZoomGest handler first, then the lookup of the table (or named zoom) the
   ''' field was given; the pick goes back into the field.
   ''' </summary>
   Public Sub NTSCallStandardZoom()
      Dim ctrl As Control = NTSFindControlForZoom()
      If ctrl Is Nothing Then Return
      Dim oTarget As Object = ctrl
      Dim grv As NTSGridView = Nothing
      If TypeOf ctrl Is NTSGrid Then
         grv = TryCast(CType(ctrl, NTSGrid).MainView, NTSGridView)
         If grv Is Nothing OrElse grv.FocusedColumn Is Nothing Then Return
         oTarget = grv.FocusedColumn
      End If
      If oTarget.GetType.GetProperty("NTSZoomTable") Is Nothing Then Return
      Dim e As New NTSEventArgs("", "")
      oTarget.NTSRaiseZoomGest(e)
      If e.ZoomHandled Then Return
      Dim strValue As String = If(grv Is Nothing, ctrl.Text, NTSCStr(grv.EditingValue))
      Dim oParam As New CLE__PATB
      SetFastZoom(strValue, oParam)
      NTSZOOM.strIn = strValue
      If grv IsNot Nothing AndAlso NTSCStr(oTarget.NTSZoomName) <> "" Then
         NTSZOOM.ZoomStrIn(oTarget.NTSZoomName, DittaCorrente, oParam)
      ElseIf CInt(oTarget.NTSZoomTable) > 0 Then
         NTSZOOM.ZoomTabe(oTarget.NTSZoomTable, DittaCorrente, oParam)
      Else
         Return
      End If
      If NTSZOOM.strIn = strValue Then Return
      If grv Is Nothing Then
         ' The pick goes where the user types: the field's validation measures it from the value the edit began with.
         Dim edTesto As Control = If(ctrl.Controls.OfType(Of TextBox)().FirstOrDefault(), ctrl)
         edTesto.Text = NTSZOOM.strIn
         ctrl.Focus()
      Else
         grv.SetFocusedValue(NTSZOOM.strIn)
      End If
   End Sub

   ''' <summary>Validates the field that had the focus last (its Validating/Validated handlers run).</summary>
   Public Sub ValidaLastControl()
      Dim ctrl As Control = NTSFindControlFocused(Me)
      If ctrl Is Nothing OrElse Not ctrl.Visible OrElse Not ctrl.CausesValidation Then Return
      ' Mono's ContainerControl.Validate does nothing: the field's own Validating and Validated run here.
      Dim e As New CancelEventArgs
      Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
      GetType(Control).GetMethod("OnValidating", flags).Invoke(ctrl, New Object() {e})
      If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", flags).Invoke(ctrl, New Object() {EventArgs.Empty})
   End Sub

   Public Sub NTSFormClearDataBinding(ByVal frm As Form)
      For Each ctrl As Control In NTSAllControls(frm)
         ctrl.DataBindings.Clear()
         Dim ck As NTSCheckBox = TryCast(ctrl, NTSCheckBox)
         If ck IsNot Nothing Then ck.NTSText.DataBindings.Clear()
      Next
   End Sub

   ''' <summary>Binds every control whose NTSDbField is "TABLE.column" to that column of bs.</summary>
   Public Sub NTSFormAddDataBinding(ByVal bs As BindingSource, ByVal frm As Form)
      For Each ctrl As Control In NTSAllControls(frm)
         Dim target As Control = ctrl
         Dim strProp As String = "Text"
         If TypeOf ctrl Is NTSCheckBox Then
            target = CType(ctrl, NTSCheckBox).NTSText
         ElseIf TypeOf ctrl Is NTSComboBox Then
            strProp = "SelectedValue"
         End If
         Dim pi As PropertyInfo = target.GetType.GetProperty("NTSDbField")
         If pi Is Nothing Then Continue For
         Dim strField As String = NTSCStr(pi.GetValue(target, Nothing))
         If strField.IndexOf("."c) < 0 Then Continue For
         Dim b As New Binding(strProp, bs, strField.Substring(strField.IndexOf("."c) + 1), True, DataSourceUpdateMode.OnValidation, "")
         If TypeOf ctrl Is NTSTextBoxData OrElse TypeOf ctrl Is NTSLabel Then b.FormatString = "d"
         target.DataBindings.Clear()
         target.DataBindings.Add(b)
      Next
   End Sub

   Public Shared Function NTSAllControls(ByVal parent As Control) As List(Of Control)
      Dim lst As New List(Of Control)
      For Each ctrl As Control In parent.Controls
         lst.Add(ctrl)
         If Not NTSIsField(ctrl) Then lst.AddRange(NTSAllControls(ctrl))
      Next
      Return lst
   End Function

   ''' <summary>Starts a program; where it can't be started here, the file it was to open is shown (its path and text).</summary>
   Public Sub NTSProcessStart(ByVal strExe As String, ByVal strArgs As String)
      Try
         Process.Start(strExe, strArgs)
      Catch ex As System.ComponentModel.Win32Exception
         oApp.MsgBoxInfo("Impossibile avviare " & strExe & " (" & ex.Message & ")" & vbCrLf & strArgs &
                         If(IO.File.Exists(strArgs), vbCrLf & vbCrLf & IO.File.ReadAllText(strArgs), ""))
      End Try
   End Sub

   ''' <summary>A long text in a window of its own, with its title.</summary>
   Public Sub NTSBigBox(ByVal strText As String, ByVal strTitle As String, ByVal nIcon As Integer, ByVal bReadOnly As Boolean, ByVal bModal As Boolean, ByVal bTopMost As Boolean)
      Dim frm As New Form With {.Text = strTitle, .Size = New Size(500, 350), .StartPosition = FormStartPosition.CenterParent, .TopMost = bTopMost}
      frm.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = bReadOnly, .Dock = DockStyle.Fill, .Text = strText, .ScrollBars = ScrollBars.Both})
      If bModal Then
         frm.ShowDialog(Me)
         frm.Dispose()
      Else
         frm.Show(Me)
      End If
   End Sub
End Class
