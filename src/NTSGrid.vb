Imports System.Globalization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository

''' <summary>The grid of the forms: its MainView is an NTSGridView.</summary>
Public Class NTSGrid
   Inherits DevExpress.XtraGrid.GridControl
End Class

''' <summary>
''' Grid view with the rules of the program: insert, update and delete allowed one by one (NTSAllow*), the whole
''' view enabled or read-only (Enabled), the NTS* events and the row operations the toolbars call.
''' </summary>
Public Class NTSGridView
   Inherits DevExpress.XtraGrid.Views.Grid.GridView

   Private oMenu As CLE__MENU
   Private strCaption As String = ""
   Private bAllowInsert As Boolean = True, bAllowUpdate As Boolean = True, bAllowDelete As Boolean = True, bEnabled As Boolean = True
   Private drRestore As DataRow
   Public Property NTSMenuContext As ContextMenuStrip

   Public Event NTSCellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)
   Public Event NTSFocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)
   Public Event NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)
   ''' <summary>Before an edited row is stored: e.Allow = False keeps the focus and the edit in the row.</summary>
   Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As RowAllowEventArgs)
   Public Event NTSRowUpdated(ByVal sender As Object, ByVal e As RowObjectEventArgs)

   Public Sub NTSSetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String)
      oMenu = Menu
      strCaption = strCapt
   End Sub

   Public Property NTSAllowInsert As Boolean
      Get
         Return bAllowInsert
      End Get
      Set(ByVal value As Boolean)
         bAllowInsert = value
         UpdateBehavior()
      End Set
   End Property

   Public Property NTSAllowUpdate As Boolean
      Get
         Return bAllowUpdate
      End Get
      Set(ByVal value As Boolean)
         bAllowUpdate = value
         UpdateBehavior()
      End Set
   End Property

   Public Property NTSAllowDelete As Boolean
      Get
         Return bAllowDelete
      End Get
      Set(ByVal value As Boolean)
         bAllowDelete = value
         UpdateBehavior()
      End Set
   End Property

   ''' <summary>False makes the view read-only: rows can still be browsed and picked.</summary>
   Public Property Enabled As Boolean
      Get
         Return bEnabled
      End Get
      Set(ByVal value As Boolean)
         bEnabled = value
         UpdateBehavior()
      End Set
   End Property

   Private Sub UpdateBehavior()
      OptionsBehavior.Editable = bEnabled AndAlso bAllowUpdate
      OptionsBehavior.AllowAddRows = bEnabled AndAlso bAllowInsert
      OptionsBehavior.AllowDeleteRows = bEnabled AndAlso bAllowDelete
      ApplyOptions()
   End Sub

   Public ReadOnly Property Focused As Boolean
      Get
         Return GridControl IsNot Nothing AndAlso GridControl.ContainsFocus
      End Get
   End Property

   Protected Overrides Sub ShowError(ByVal strMsg As String)
      If oMenu IsNot Nothing Then oMenu.App.MsgBoxErr(strMsg)
   End Sub

#Region " Events "

   Private Sub OnCellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles Me.CellValueChanged
      RaiseEvent NTSCellValueChanged(Me, e)
   End Sub

   Private Sub OnFocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles Me.FocusedRowChanged
      RaiseEvent NTSFocusedRowChanged(Me, e)
   End Sub

   Private Sub OnFocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles Me.FocusedColumnChanged
      RaiseEvent NTSFocusedColumnChanged(Me, e)
   End Sub

   Private Sub OnValidateRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles Me.ValidateRow
      RaiseEvent NTSBeforeRowUpdate(Me, e)
   End Sub

   Private Sub OnRowUpdated(ByVal sender As Object, ByVal e As RowObjectEventArgs) Handles Me.RowUpdated
      RaiseEvent NTSRowUpdated(Me, e)
   End Sub

#End Region

#Region " Rows "

   ''' <summary>The data row of the focused row (the row being added on the new item row too); Nothing if there is none.</summary>
   Public Function NTSGetCurrentDataRow() As DataRow
      Return GetDataRow(FocusedRowHandle)
   End Function

   ''' <summary>Deletes the focused row from bs, after asking when bAsk; False when there is no row or the user says no.</summary>
   Public Function NTSDeleteRigaCorrente(ByVal bs As BindingSource, ByVal bAsk As Boolean, ByVal oParam As Object) As Boolean
      Dim dr As DataRow = NTSGetCurrentDataRow()
      If dr Is Nothing Then Return False
      If bAsk AndAlso oMenu.App.MsgBoxInfoYesNo_DefNo("Cancellare la riga corrente?") <> DialogResult.Yes Then Return False
      CancelEditing()
      ForgetRowEdit()
      If dr.RowState = DataRowState.Detached Then
         bs.CancelEdit()
      Else
         dr.Delete()
      End If
      Return True
   End Function

   ''' <summary>
   ''' First half of the restore of the focused row: asks when bAsk, drops what is being typed; False when there is no
   ''' row or the user says no. The caller then restores its own data, NTSRipristinaRigaCorrenteAfter ends the restore.
   ''' </summary>
   Public Function NTSRipristinaRigaCorrenteBefore(ByVal bs As BindingSource, ByVal bAsk As Boolean) As Boolean
      Dim dr As DataRow = NTSGetCurrentDataRow()
      If dr Is Nothing Then Return False
      If bAsk AndAlso oMenu.App.MsgBoxInfoYesNo_DefNo("Ripristinare i valori originali della riga corrente?") <> DialogResult.Yes Then Return False
      CancelEditing()
      ForgetRowEdit()
      If dr.RowState = DataRowState.Detached Then bs.CancelEdit() Else drRestore = dr
      Return True
   End Function

   ''' <summary>Gives the row of NTSRipristinaRigaCorrenteBefore back its original values (a row added is removed).</summary>
   Public Sub NTSRipristinaRigaCorrenteAfter()
      If drRestore IsNot Nothing AndAlso (drRestore.RowState = DataRowState.Modified OrElse drRestore.RowState = DataRowState.Added) Then drRestore.RejectChanges()
      drRestore = Nothing
      GridControl?.Refresh()
   End Sub

   ''' <summary>Stores the row being typed, then focuses the new item row on the column named strFirstColumn (on the first one if "").</summary>
   Public Sub NTSNuovo(ByVal strFirstColumn As String)
      If Not OptionsBehavior.AllowAddRows Then Return
      PostEditor()
      GridControl?.Focus()
      If Not UpdateCurrentRow() Then Return
      FocusedRowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle
      If strFirstColumn <> "" AndAlso Columns(strFirstColumn) IsNot Nothing Then FocusedColumn = Columns(strFirstColumn) Else MoveFirstColumn()
   End Sub

   ''' <summary>Stores into the cell what is being typed in its editor.</summary>
   Public Sub NTSSalvaCella()
      PostEditor()
   End Sub

   ''' <summary>Stores (and so validates) the value being typed when the focused column is strColumn.</summary>
   Public Sub NTSValidaCella(ByVal strColumn As String)
      If FocusedColumn IsNot Nothing AndAlso String.Equals(FocusedColumn.Name, strColumn, StringComparison.OrdinalIgnoreCase) Then PostEditor()
   End Sub

   Public Sub NTSMoveFirstColunn()
      MoveFirstColumn()
   End Sub

   Public Sub NTSMoveFirstRowColunn()
      FocusedRowHandle = If(RowCount > If(OptionsBehavior.AllowAddRows, 1, 0), 0, DevExpress.XtraGrid.GridControl.NewItemRowHandle)
      MoveFirstColumn()
   End Sub

   Public Sub NTSMoveNextColunn()
      MoveNextColumn()
   End Sub

#End Region
End Class

''' <summary>
''' Column of an NTSGridView: NTSSetParam* give it its caption, format, range, editor (check, combo) and zoom table;
''' Enabled = False makes it read-only.
''' </summary>
Public Class NTSGridColumn
   Inherits DevExpress.XtraGrid.Columns.GridColumn

   Private Enum TipoColonna
      Testo
      Numero
      Data
   End Enum

   Private oMenu As CLE__MENU
   Private eTipo As TipoColonna = TipoColonna.Testo
   Private dMin As Decimal = Decimal.MinValue, dMax As Decimal = Decimal.MaxValue
   Private bAllowEmpty As Boolean = True
   Private bEnabled As Boolean = True
   Public Property NTSForzaVisZoom As Boolean
   Public Property NTSRepositoryComboBox As RepositoryItemComboBox
   Public Property NTSRepositoryItemCheck As RepositoryItemCheckEdit
   Public Property NTSRepositoryItemText As RepositoryItemTextEdit
   Public Property NTSRepositoryItemMemo As RepositoryItemMemoEdit
   ''' <summary>Table number of the standard zoom (0 = none).</summary>
   Public Property NTSZoomTable As Integer
   ''' <summary>Name of the standard zoom ("" = the table's).</summary>
   Public Property NTSZoomName As String = ""
   Public Event NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs)

   Public Property Enabled As Boolean
      Get
         Return bEnabled
      End Get
      Set(ByVal value As Boolean)
         bEnabled = value
         Apply()
      End Set
   End Property

   Protected Overrides ReadOnly Property IsEditable As Boolean
      Get
         Return MyBase.IsEditable AndAlso bEnabled
      End Get
   End Property

   Public Sub NTSRaiseZoomGest(ByRef e As NTSEventArgs)
      RaiseEvent NTSZoomGest(Me, e)
   End Sub

   ''' <summary>True when the form handles NTSZoomGest of this column (it opens the record of the code).</summary>
   Public ReadOnly Property NTSHasZoomGest As Boolean
      Get
         Return NTSZoomGestEvent IsNot Nothing
      End Get
   End Property

   Private Sub SetParam(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal tipo As TipoColonna)
      oMenu = Menu
      Caption = strCapt
      eTipo = tipo
      If tipo = TipoColonna.Numero Then AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
   End Sub

   ''' <summary>Text column of at most nMaxLen characters.</summary>
   Public Sub NTSSetParamSTR(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal nMaxLen As Integer, Optional ByVal bVuotoAmmesso As Boolean = True)
      SetParam(Menu, strCapt, TipoColonna.Testo)
      MaxLength = nMaxLen
      bAllowEmpty = bVuotoAmmesso
   End Sub

   ''' <summary>Number column shown with strFormat, of at most nDigits characters, within dMinimo..dMassimo.</summary>
   Public Sub NTSSetParamNUM(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal strFormat As String, ByVal nDigits As Integer,
                             Optional ByVal dMinimo As Decimal = Decimal.MinValue, Optional ByVal dMassimo As Decimal = Decimal.MaxValue)
      SetParam(Menu, strCapt, TipoColonna.Numero)
      FormatString = strFormat
      MaxLength = nDigits
      dMin = dMinimo
      dMax = dMassimo
   End Sub

   ''' <summary>Code column (up to 9 digits) of the table nTable, which its zoom opens.</summary>
   Public Sub NTSSetParamNUMTabe(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal nTable As Integer)
      NTSSetParamNUM(Menu, strCapt, "0", 9, 0, 999999999)
      NTSZoomTable = nTable
   End Sub

   ''' <summary>Date column (dd/MM/yyyy).</summary>
   Public Sub NTSSetParamDATA(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal bVuotoAmmesso As Boolean)
      SetParam(Menu, strCapt, TipoColonna.Data)
      FormatString = "dd/MM/yyyy"
      bAllowEmpty = bVuotoAmmesso
   End Sub

   ''' <summary>Check box column storing strChecked / strUnchecked.</summary>
   Public Sub NTSSetParamCHK(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal strChecked As String, ByVal strUnchecked As String)
      SetParam(Menu, strCapt, TipoColonna.Testo)
      SetCheckEdit(strChecked, strUnchecked)
   End Sub

   ''' <summary>Drop-down column listing the rows of dtt: shows strDisplayMember, stores strValueMember.</summary>
   Public Sub NTSSetParamCMB(ByVal Menu As CLE__MENU, ByVal strCapt As String, ByVal dtt As DataTable, ByVal strDisplayMember As String, ByVal strValueMember As String)
      SetParam(Menu, strCapt, TipoColonna.Testo)
      SetComboEdit(dtt, strDisplayMember, strValueMember)
   End Sub

   Public Sub NTSSetParamZoom(ByVal strZoomName As String)
      NTSZoomName = strZoomName
   End Sub

   ''' <summary>The column may not be left empty.</summary>
   Public Sub NTSSetRichiesto()
      bAllowEmpty = False
   End Sub

   Public Overrides Function CheckValue(ByVal strText As String) As String
      Dim strErr As String = ""
      Dim d As Decimal, dt As Date
      If strText.Trim = "" Then
         If Not bAllowEmpty Then strErr = "il valore è obbligatorio"
      ElseIf eTipo = TipoColonna.Numero Then
         If Not Decimal.TryParse(strText, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
            strErr = "valore numerico non valido"
         ElseIf d < dMin OrElse d > dMax Then
            strErr = "il valore deve essere compreso tra " & dMin.ToString & " e " & dMax.ToString
         End If
      ElseIf eTipo = TipoColonna.Data AndAlso Not Date.TryParse(strText, CultureInfo.CurrentCulture, DateTimeStyles.None, dt) Then
         strErr = "data non valida"
      End If
      Return If(strErr = "", "", Caption & ": " & strErr)
   End Function
End Class
