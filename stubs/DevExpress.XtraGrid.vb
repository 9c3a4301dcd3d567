' Stands in for DevExpress XtraGrid, which cannot be had here: a grid control that shows its bound data in a
' WinForms DataGridView with the columns its view defines, edits, adds and deletes rows, and raises the view's
' events (cell value changed, focused row/column changed, row validation and update, custom cell drawing).
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
   Public Enum ColumnFilterMode
      Value = 0
      DisplayText = 1
   End Enum

   Public Class ControlNavigator
      Public Property Name As String = ""
   End Class

   Public Class ViewRepositoryCollection
      Inherits Collection(Of BaseView)
      Public Sub AddRange(ByVal views As BaseView())
         For Each v As BaseView In views
            Add(v)
         Next
      End Sub
   End Class

   Public Class GridControl
      Inherits UserControl
      Implements ISupportInitialize

      Public Const NewItemRowHandle As Integer = -2147483647
      Public Const InvalidRowHandle As Integer = -2147483648
      Friend ReadOnly Grid As New GridDataGridView
      Private oView As BaseView
      Private oSource As Object
      Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
      Public ReadOnly Property EmbeddedNavigator As New ControlNavigator

      Public Sub New()
         Grid.Dock = DockStyle.Fill
         Controls.Add(Grid)
         AddHandler Grid.MouseDoubleClick, Sub(s, e) OnMouseDoubleClick(e)
      End Sub

      Public Property MainView As BaseView
         Get
            Return oView
         End Get
         Set(ByVal value As BaseView)
            oView = value
            If value IsNot Nothing Then value.GridControl = Me
         End Set
      End Property

      Public ReadOnly Property DefaultView As BaseView
         Get
            Return oView
         End Get
      End Property

      Public Property DataSource As Object
         Get
            Return oSource
         End Get
         Set(ByVal value As Object)
            oSource = value
            If oView IsNot Nothing Then oView.Bind()
         End Set
      End Property

      ''' <summary>True while the grid or its cell editor has the focus.</summary>
      Public Shadows ReadOnly Property Focused As Boolean
         Get
            Return ContainsFocus
         End Get
      End Property

      Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
         MyBase.OnGotFocus(e)
         Grid.Focus()
      End Sub

      ''' <summary>
      ''' BeginInit and EndInit do nothing in this stub, so DataSource, MainView and column changes
      ''' take effect as soon as they are set; DevExpress holds the grid's update back from
      ''' BeginInit until EndInit.
      ''' </summary>
      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
      End Sub
   End Class

   ''' <summary>
   ''' The DataGridView inside a GridControl, in virtual mode: the view gives and stores the values and keeps its own
   ''' new item row. Enter goes to the view (next column) after the form's key preview.
   ''' </summary>
   Friend Class GridDataGridView
      Inherits DataGridView
      Friend View As GridView
      Private bInBase As Boolean

      Public Sub New()
         AutoGenerateColumns = False
         AllowUserToAddRows = False
         VirtualMode = True
         MultiSelect = False
         SelectionMode = DataGridViewSelectionMode.CellSelect
         RowHeadersWidth = 24
      End Sub

      Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
         Return keyData = Keys.Enter OrElse MyBase.IsInputKey(keyData)
      End Function

      Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
         If keyData = Keys.Enter AndAlso View IsNot Nothing AndAlso View.EnterKey() Then Return True
         Return MyBase.ProcessDialogKey(keyData)
      End Function

      ''' <summary>Every move of the current cell (keys, mouse, code) passes here: leaving an edited row asks the view.</summary>
      Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean,
                                                             ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
         If View Is Nothing OrElse bInBase Then Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
         Dim nOld As Integer = CurrentCellAddress.Y
         Dim bLeave As Boolean = nOld >= 0 AndAlso nOld < RowCount AndAlso rowIndex <> nOld AndAlso Not View.Syncing
         Dim bDone As Boolean
         View.nHold += 1
         Try
            If bLeave AndAlso Not View.RowLeaving(nOld) Then Return False
            bInBase = True
            Try
               bDone = MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            Finally
               bInBase = False
            End Try
            View.RowLeft(bDone AndAlso bLeave)
         Finally
            View.nHold -= 1
         End Try
         View.RaiseFocusEvents()
         Return bDone
      End Function

      Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
         If e.KeyData = Keys.Enter AndAlso View IsNot Nothing AndAlso View.EnterKey() Then
            e.Handled = True
            Return
         End If
         MyBase.OnKeyDown(e)
      End Sub
   End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
   Public Enum ShowFilterPanelMode
      [Default] = 0
      ShowAlways = 1
      Never = 2
   End Enum

   Public MustInherit Class BaseView
      Inherits Component
      Implements ISupportInitialize
      Public Property Name As String = ""
      Public MustOverride Property GridControl As GridControl
      Friend MustOverride Sub Bind()

      Public Sub BeginInit() Implements ISupportInitialize.BeginInit
      End Sub

      Public Sub EndInit() Implements ISupportInitialize.EndInit
      End Sub
   End Class

   Public Class CellValueChangedEventArgs
      Inherits EventArgs
      Public ReadOnly Property RowHandle As Integer
      Public ReadOnly Property Column As GridColumn
      Public ReadOnly Property Value As Object
      Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
         Me.RowHandle = rowHandle
         Me.Column = column
         Me.Value = value
      End Sub
   End Class

   Public Class FocusedRowChangedEventArgs
      Inherits EventArgs
      Public ReadOnly Property PrevFocusedRowHandle As Integer
      Public ReadOnly Property FocusedRowHandle As Integer
      Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
         Me.PrevFocusedRowHandle = prevFocusedRowHandle
         Me.FocusedRowHandle = focusedRowHandle
      End Sub
   End Class

   Public Class FocusedColumnChangedEventArgs
      Inherits EventArgs
      Public ReadOnly Property PrevFocusedColumn As GridColumn
      Public ReadOnly Property FocusedColumn As GridColumn
      Public Sub New(ByVal prevFocusedColumn As GridColumn, ByVal focusedColumn As GridColumn)
         Me.PrevFocusedColumn = prevFocusedColumn
         Me.FocusedColumn = focusedColumn
      End Sub
   End Class

   Public Class RowAllowEventArgs
      Inherits EventArgs
      Public ReadOnly Property RowHandle As Integer
      Public Property Allow As Boolean
      Public Sub New(ByVal rowHandle As Integer, ByVal allow As Boolean)
         Me.RowHandle = rowHandle
         Me.Allow = allow
      End Sub
   End Class

   Public Class RowObjectEventArgs
      Inherits EventArgs
      Public ReadOnly Property RowHandle As Integer
      Public ReadOnly Property Row As Object
      Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
         Me.RowHandle = rowHandle
         Me.Row = row
      End Sub
   End Class

   Public Class RowCellCustomDrawEventArgs
      Inherits EventArgs
      Public ReadOnly Property RowHandle As Integer
      Public ReadOnly Property Column As GridColumn
      Public ReadOnly Property CellValue As Object
      Public ReadOnly Property Appearance As New AppearanceObject
      Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal cellValue As Object)
         Me.RowHandle = rowHandle
         Me.Column = column
         Me.CellValue = cellValue
      End Sub
   End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
   Public Enum NewItemRowPosition
      None = 0
      Top = 1
      Bottom = 2
   End Enum

   Public Enum GroupFooterShowMode
      Hidden = 0
      VisibleIfExpanded = 1
      VisibleAlways = 2
   End Enum

   ''' <summary>Options of a view, applied to the grid when it binds (and by ApplyOptions).</summary>
   Public Class GridOptionsView
      Public Property ColumnAutoWidth As Boolean = True
      Public Property EnableAppearanceEvenRow As Boolean
      ''' <summary>
      ''' ApplyOptions reads neither ShowGroupPanel nor ShowFilterPanelMode, so no group panel or
      ''' filter panel ever appears; in DevExpress ShowGroupPanel True, its default, shows the group
      ''' panel above the column headers.
      ''' </summary>
      Public Property ShowGroupPanel As Boolean = True
      Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
      Public Property ShowFilterPanelMode As ShowFilterPanelMode = ShowFilterPanelMode.Default
   End Class

   ''' <summary>What the user may do with the rows: edit cells, add rows (new item row), delete rows (Ctrl+Del).</summary>
   Public Class GridOptionsBehavior
      Public Property Editable As Boolean = True
      Public Property AllowAddRows As Boolean = True
      Public Property AllowDeleteRows As Boolean = True
   End Class

   Public Class GridOptionsNavigation
      Public Property EnterMoveNextColumn As Boolean
      Public Property UseTabKey As Boolean = True
   End Class

   Public Class GridOptionsCustomization
      Public Property AllowRowSizing As Boolean = True
   End Class

   Public Class GridOptionsSelection
      Public Property EnableAppearanceFocusedRow As Boolean = True
   End Class

   Public Class GridOptionsFilter
      Public Property AllowFilterEditor As Boolean = True
   End Class

   ''' <summary>
   ''' The view of a GridControl. Row handles are the indexes of the rows of the bound list; the new item row (the
   ''' empty row at the bottom) has GridControl.NewItemRowHandle, and so has the row entered there until it is left:
   ''' that row joins the bound table when its first value is entered.
   ''' </summary>
   Public Class GridView
      Inherits BaseView

      Private oGrid As GridControl
      Private WithEvents dgv As GridDataGridView
      Private WithEvents bs As BindingSource
      Private bSyncing, bInFocusEvent, bSettingPosition, bAddingNew As Boolean
      Private nNewShown As Integer = -1, nLastPosition As Integer = -1
      Friend nHold As Integer
      Private drNew, drEdited, drLeaving As DataRow
      Private nLeavingHandle As Integer
      Private nPrevRow As Integer = GridControl.InvalidRowHandle
      Private oPrevRow As DataRow
      Private oPrevCol As GridColumn

      Public ReadOnly Property Columns As GridColumnCollection
      Public ReadOnly Property OptionsView As New GridOptionsView
      Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
      Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
      Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
      Public ReadOnly Property OptionsSelection As New GridOptionsSelection
      Public Property RowHeight As Integer = -1
      Public Property MinRowHeight As Integer = -1
      Public ReadOnly Property OptionsFilter As New GridOptionsFilter
      ''' <summary>The grid neither groups nor filters its rows: these stay empty, ActiveFilterEnabled is kept.</summary>
      Public ReadOnly Property GroupedColumns As New List(Of GridColumn)
      Public ReadOnly Property FilteredColumnsCount As Integer
      Public Property ActiveFilterEnabled As Boolean = True
      Public Property CustomizationFormBounds As Rectangle
      Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded

      Public Event CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)
      Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)
      Public Event FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)
      ''' <summary>Before an edited row is stored (when the focus leaves it): Allow = False keeps the row in edit.</summary>
      Public Event ValidateRow(ByVal sender As Object, ByVal e As RowAllowEventArgs)
      ''' <summary>After an edited row has been stored in the data source.</summary>
      Public Event RowUpdated(ByVal sender As Object, ByVal e As RowObjectEventArgs)
      Public Event CustomDrawCell(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)

      Public Sub New()
         Columns = New GridColumnCollection(Me)
      End Sub

      Public Overrides Property GridControl As GridControl
         Get
            Return oGrid
         End Get
         Set(ByVal value As GridControl)
            If value Is oGrid Then Return
            oGrid = value
            dgv = value?.Grid
            If dgv IsNot Nothing Then dgv.View = Me
            Bind()
         End Set
      End Property

#Region " Binding, columns and options "

      Friend Overrides Sub Bind()
         If dgv Is Nothing Then Return
         Dim src As Object = oGrid.DataSource
         Dim bsNew As BindingSource = If(TryCast(src, BindingSource), If(src Is Nothing, Nothing, New BindingSource(src, "")))
         If bsNew IsNot bs Then
            bs = bsNew
            drNew = Nothing
            drEdited = Nothing
         End If
         bSyncing = True
         Try
            dgv.Columns.Clear()
            For Each col As GridColumn In Columns.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex))
               Dim dgc As DataGridViewColumn = col.CreateGridColumn()
               Dim dc As DataColumn = DataColumnOf(col)
               If dc IsNot Nothing Then dgc.ValueType = dc.DataType
               dgv.Columns.Add(dgc)
            Next
         Finally
            bSyncing = False
         End Try
         ApplyOptions()
         RaiseFocusEvents()
      End Sub

      ''' <summary>A column changed its editor: the grid columns are made again.</summary>
      Friend Sub ColumnsChanged()
         If dgv IsNot Nothing Then Bind()
      End Sub

      ''' <summary>Applies the options of the view and of its columns to the grid.</summary>
      Public Sub ApplyOptions()
         If dgv Is Nothing Then Return
         dgv.AllowUserToDeleteRows = OptionsBehavior.Editable AndAlso OptionsBehavior.AllowDeleteRows
         dgv.ReadOnly = Not OptionsBehavior.Editable
         dgv.StandardTab = Not OptionsNavigation.UseTabKey
         dgv.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
         dgv.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
         dgv.AlternatingRowsDefaultCellStyle.BackColor = If(OptionsView.EnableAppearanceEvenRow, Color.FromArgb(240, 244, 250), Color.Empty)
         dgv.SelectionMode = If(OptionsSelection.EnableAppearanceFocusedRow, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
         ' Mono draws a cell's text only when the row holds a line of its font, one pixel of border and three of margin.
         If Math.Max(RowHeight, MinRowHeight) > 0 Then dgv.RowTemplate.Height = Math.Max(Math.Max(RowHeight, MinRowHeight), dgv.Font.Height + 5)
         For Each col As GridColumn In Columns
            col.Apply()
         Next
         SyncRows()
      End Sub

      Friend Function CanEditColumn(ByVal col As GridColumn) As Boolean
         Return OptionsBehavior.Editable AndAlso col.IsEditable
      End Function

      ''' <summary>Enter and the column moves stop on the visible columns, on an editable view only on editable ones.</summary>
      Private Function CanFocusColumn(ByVal col As GridColumn) As Boolean
         Return col.Visible AndAlso (col.IsEditable OrElse Not OptionsBehavior.Editable)
      End Function

      ''' <summary>Tells the user why a typed value was refused.</summary>
      Protected Overridable Sub ShowError(ByVal strMsg As String)
         MessageBox.Show(strMsg)
      End Sub

#End Region

#Region " Rows and handles "

      Private ReadOnly Property Table As DataTable
         Get
            Return TryCast(bs?.List, DataView)?.Table
         End Get
      End Property

      ''' <summary>The table column of a grid column, matched by name whatever its case.</summary>
      Private Function DataColumnOf(ByVal col As GridColumn) As DataColumn
         Dim dt As DataTable = Table
         If dt Is Nothing OrElse col Is Nothing OrElse Not dt.Columns.Contains(col.FieldName) Then Return Nothing
         Return dt.Columns(col.FieldName)
      End Function

      Friend ReadOnly Property Syncing As Boolean
         Get
            Return bSyncing
         End Get
      End Property

      Private ReadOnly Property DataCount As Integer
         Get
            Return If(bs Is Nothing, 0, bs.Count)
         End Get
      End Property

      ''' <summary>Index of the empty new item row (after the rows of the list), -1 when rows may not be added.</summary>
      Private ReadOnly Property NewRowIndex As Integer
         Get
            If Table Is Nothing OrElse Not (OptionsBehavior.Editable AndAlso OptionsBehavior.AllowAddRows AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None) Then Return -1
            Return DataCount
         End Get
      End Property

      Private Function DrvAt(ByVal i As Integer) As DataRowView
         If i < 0 OrElse i >= DataCount Then Return Nothing
         Dim drv As DataRowView = TryCast(bs(i), DataRowView)
         If drv Is Nothing OrElse drv.Row.RowState = DataRowState.Deleted Then Return Nothing
         Return drv
      End Function

      ''' <summary>Shows as many rows as the list has, plus the new item row; forgets rows no longer in the list.</summary>
      Private Sub SyncRows()
         If dgv Is Nothing Then Return
         If drNew IsNot Nothing AndAlso (drNew.RowState = DataRowState.Detached OrElse drNew.RowState = DataRowState.Deleted) Then drNew = Nothing
         If drEdited IsNot Nothing AndAlso (drEdited.RowState = DataRowState.Detached OrElse drEdited.RowState = DataRowState.Deleted) Then drEdited = Nothing
         If dgv.ColumnCount = 0 Then Return
         Dim n As Integer = DataCount + If(NewRowIndex >= 0, 1, 0)
         Dim bOnNewRow As Boolean = nNewShown >= 0 AndAlso CurrentIndex = nNewShown AndAlso Not bAddingNew
         nNewShown = NewRowIndex
         Dim bOld As Boolean = bSyncing
         bSyncing = True
         Try
            If dgv.RowCount <> n Then dgv.RowCount = n
            If bOnNewRow AndAlso nNewShown >= 0 Then SetCurrent(nNewShown, FocusedColumn)
            If dgv.CurrentCell Is Nothing AndAlso n > 0 Then SetCurrent(0, FocusedColumn)
         Finally
            bSyncing = bOld
         End Try
         dgv.Invalidate()
      End Sub

      ''' <summary>Grid index of the focused row, -1 if none.</summary>
      Private ReadOnly Property CurrentIndex As Integer
         Get
            Return If(dgv?.CurrentCell Is Nothing, -1, dgv.CurrentCell.RowIndex)
         End Get
      End Property

      Private Function HandleOf(ByVal i As Integer) As Integer
         If i >= 0 AndAlso i = NewRowIndex Then Return GridControl.NewItemRowHandle
         Dim drv As DataRowView = DrvAt(i)
         If drv Is Nothing Then Return GridControl.InvalidRowHandle
         Return If(drv.Row Is drNew OrElse drv.IsNew, GridControl.NewItemRowHandle, i)
      End Function

      Private Function IndexOf(ByVal nHandle As Integer) As Integer
         If dgv Is Nothing Then Return -1
         If nHandle >= 0 Then Return If(nHandle < DataCount, nHandle, -1)
         If nHandle <> GridControl.NewItemRowHandle Then Return -1
         For i As Integer = 0 To DataCount - 1
            If HandleOf(i) = GridControl.NewItemRowHandle Then Return i
         Next
         Return NewRowIndex
      End Function

      Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
         Return DrvAt(IndexOf(rowHandle))?.Row
      End Function

      ''' <summary>Rows shown, the new item row included.</summary>
      Public ReadOnly Property RowCount As Integer
         Get
            If dgv Is Nothing Then Return 0
            Dim n As Integer = 0
            For i As Integer = 0 To DataCount - 1
               If HandleOf(i) <> GridControl.NewItemRowHandle Then n += 1
            Next
            Return n + If(IndexOf(GridControl.NewItemRowHandle) >= 0, 1, 0)
         End Get
      End Property

      Public Property FocusedRowHandle As Integer
         Get
            Return HandleOf(CurrentIndex)
         End Get
         Set(ByVal value As Integer)
            SetCurrent(IndexOf(value), FocusedColumn)
         End Set
      End Property

      Public Property FocusedColumn As GridColumn
         Get
            If dgv Is Nothing OrElse dgv.CurrentCell Is Nothing Then Return Nothing
            Return ColumnOf(dgv.CurrentCell.ColumnIndex)
         End Get
         Set(ByVal value As GridColumn)
            SetCurrent(Math.Max(CurrentIndex, 0), value)
         End Set
      End Property

      Private Function ColumnOf(ByVal nIndex As Integer) As GridColumn
         If dgv Is Nothing OrElse nIndex < 0 OrElse nIndex >= dgv.Columns.Count Then Return Nothing
         Return TryCast(dgv.Columns(nIndex).Tag, GridColumn)
      End Function

      ''' <summary>Moves the focus; it stays where it is when the row being left refuses to be stored.</summary>
      Private Sub SetCurrent(ByVal nRow As Integer, ByVal col As GridColumn)
         If dgv Is Nothing OrElse nRow < 0 OrElse nRow >= dgv.RowCount Then Return
         If col Is Nothing OrElse col.DgvColumn Is Nothing OrElse Not col.DgvColumn.Visible Then col = Columns.FirstOrDefault(Function(c) c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.Visible)
         If col Is Nothing Then Return
         Try
            dgv.CurrentCell = dgv.Rows(nRow).Cells(col.DgvColumn.Index)
         Catch ex As InvalidOperationException
         End Try
      End Sub

      Public Sub MoveLast()
         Dim n As Integer = RowCount - If(NewRowIndex >= 0, 2, 1)
         FocusedRowHandle = If(n >= 0, n, GridControl.NewItemRowHandle)
      End Sub

      ''' <summary>Moves to the next column the user can stop on; after the last one, to the first of the next row.</summary>
      Public Sub MoveNextColumn()
         If dgv Is Nothing Then Return
         Dim cols As List(Of GridColumn) = Columns.Where(Function(c) c.DgvColumn IsNot Nothing AndAlso CanFocusColumn(c)).OrderBy(Function(c) c.DgvColumn.DisplayIndex).ToList
         If cols.Count = 0 Then Return
         Dim nRow As Integer = Math.Max(CurrentIndex, 0)
         Dim n As Integer = cols.IndexOf(FocusedColumn) + 1
         If n >= cols.Count Then
            n = 0
            If nRow + 1 < dgv.RowCount Then nRow += 1
         End If
         SetCurrent(nRow, cols(n))
      End Sub

      Public Sub MoveFirstColumn()
         Dim col As GridColumn = Columns.Where(Function(c) c.DgvColumn IsNot Nothing AndAlso CanFocusColumn(c)).OrderBy(Function(c) c.DgvColumn.DisplayIndex).FirstOrDefault
         FocusedColumn = col
      End Sub

      Friend Function EnterKey() As Boolean
         If Not OptionsNavigation.EnterMoveNextColumn Then Return False
         PostEditor()
         MoveNextColumn()
         Return True
      End Function

      Public Function Focus() As Boolean
         If oGrid Is Nothing Then Return False
         Return oGrid.Focus()
      End Function

      Public Property LeftCoord As Integer
         Get
            Return If(dgv Is Nothing, 0, dgv.HorizontalScrollingOffset)
         End Get
         Set(ByVal value As Integer)
            If dgv IsNot Nothing Then dgv.HorizontalScrollingOffset = value
         End Set
      End Property

      ''' <summary>The column the list is sorted on (a click on a header sorts it).</summary>
      Public ReadOnly Property SortedColumns As List(Of GridColumn)
         Get
            ' Only the first field of the BindingSource's Sort string is matched to a column, so
            ' the list holds at most one column; DevExpress lists every column the view is sorted
            ' on, in sort order.
            Dim col As GridColumn = FindColumn(If(bs?.Sort, "").Split(","c)(0).Trim.Split(" "c)(0))
            Return If(col Is Nothing, New List(Of GridColumn), New List(Of GridColumn) From {col})
         End Get
      End Property

#End Region

#Region " Values "

      Private Function CellValue(ByVal i As Integer, ByVal col As GridColumn) As Object
         Dim drv As DataRowView = DrvAt(i)
         If drv Is Nothing OrElse DataColumnOf(col) Is Nothing Then Return DBNull.Value
         Return drv(col.FieldName)
      End Function

      ''' <summary>
      ''' Stores a value entered in row i as the user does: on the new item row the row joins the table first. The row
      ''' counts as edited (validated and updated when left) and CellValueChanged is raised.
      ''' </summary>
      Private Sub StoreValue(ByVal i As Integer, ByVal col As GridColumn, ByVal value As Object)
         Dim dc As DataColumn = DataColumnOf(col)
         If dc Is Nothing OrElse i < 0 Then Return
         If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String)) Then value = DBNull.Value
         Dim dr As DataRow = DrvAt(i)?.Row
         Try
            If dr Is Nothing Then
               If i <> NewRowIndex Then Return
               dr = Table.NewRow
               drNew = dr
               bAddingNew = True
               Try
                  Table.Rows.Add(dr)
               Finally
                  bAddingNew = False
               End Try
               Dim nRow As Integer = Enumerable.Range(0, DataCount).Where(Function(n) DrvAt(n)?.Row Is dr).DefaultIfEmpty(-1).First()
               If nRow <> i AndAlso nRow >= 0 AndAlso CurrentIndex = i Then
                  bSyncing = True
                  SetCurrent(nRow, col)
                  bSyncing = False
               End If
               i = nRow
            End If
            dr(dc) = value
         Catch ex As Exception
            If dr IsNot Nothing AndAlso dr Is drNew AndAlso dr IsNot drEdited Then dr.Delete()
            ShowError(ex.Message)
            Return
         End Try
         drEdited = dr
         dgv.InvalidateRow(i)
         RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(HandleOf(i), col, CellValue(i, col)))
      End Sub

      Private Function FindColumn(ByVal strField As String) As GridColumn
         Return Columns.FirstOrDefault(Function(c) String.Equals(c.FieldName, strField, StringComparison.OrdinalIgnoreCase))
      End Function

      Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal col As GridColumn) As Object
         Return CellValue(IndexOf(rowHandle), col)
      End Function

      Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal strField As String) As Object
         Dim drv As DataRowView = DrvAt(IndexOf(rowHandle))
         If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(strField) Then Return drv(strField)
         Return CellValue(IndexOf(rowHandle), FindColumn(strField))
      End Function

      Public Function GetFocusedRowCellValue(ByVal col As GridColumn) As Object
         Return GetRowCellValue(FocusedRowHandle, col)
      End Function

      Public Function GetFocusedRowCellValue(ByVal strField As String) As Object
         Return GetRowCellValue(FocusedRowHandle, strField)
      End Function

      Public Function GetFocusedValue() As Object
         Return CellValue(IndexOf(FocusedRowHandle), FocusedColumn)
      End Function

      ''' <summary>The value of the focused cell as shown, formatted by its column.</summary>
      Public Function GetFocusedRowCellDisplayText(ByVal strField As String) As String
         Dim col As GridColumn = FindColumn(strField)
         If CurrentIndex < 0 Then Return ""
         If col?.DgvColumn IsNot Nothing Then Return Convert.ToString(dgv.Rows(CurrentIndex).Cells(col.DgvColumn.Index).FormattedValue)
         Return Convert.ToString(GetRowCellValue(FocusedRowHandle, strField))
      End Function

      ''' <summary>The value in the cell editor while it is open, else the focused cell's value.</summary>
      Public ReadOnly Property EditingValue As Object
         Get
            If dgv IsNot Nothing AndAlso dgv.IsCurrentCellInEditMode Then Return dgv.CurrentCell.EditedFormattedValue
            Return GetFocusedValue()
         End Get
      End Property

      ''' <summary>Puts a value into the focused cell as if the user had typed it (on the new item row the row is added).</summary>
      Public Sub SetFocusedValue(ByVal value As Object)
         CancelEditing()
         StoreValue(CurrentIndex, FocusedColumn, value)
      End Sub

      Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal col As GridColumn, ByVal value As Object)
         StoreValue(IndexOf(rowHandle), col, value)
      End Sub

      ''' <summary>Stores the text of the open cell editor into the cell.</summary>
      Public Sub PostEditor()
         If dgv IsNot Nothing AndAlso dgv.IsCurrentCellInEditMode Then dgv.EndEdit()
      End Sub

      ''' <summary>Drops what is being typed in the cell editor.</summary>
      Public Sub CancelEditing()
         If dgv IsNot Nothing AndAlso dgv.IsCurrentCellInEditMode Then dgv.CancelEdit() : dgv.EndEdit()
      End Sub

      ''' <summary>Row edits are stored by the next row update; a row changed or removed by code counts as stored.</summary>
      Public Sub ForgetRowEdit()
         drEdited = Nothing
      End Sub

#End Region

#Region " Grid events "

      ''' <summary>Raises FocusedRowChanged / FocusedColumnChanged for the focus moves not told yet (after a move is complete).</summary>
      Friend Sub RaiseFocusEvents()
         ' A grid being disposed (Mono moves its current cell while it clears the rows) tells no focus moves.
         If bSyncing OrElse dgv Is Nothing OrElse bInFocusEvent OrElse nHold > 0 OrElse oGrid.Disposing OrElse oGrid.IsDisposed Then Return
         bInFocusEvent = True
         Try
            For n As Integer = 1 To 10
               Dim i As Integer = CurrentIndex
               If i >= 0 AndAlso i < DataCount AndAlso bs.Position <> i Then
                  bSettingPosition = True
                  bs.Position = i
                  bSettingPosition = False
                  nLastPosition = bs.Position
               End If
               Dim nRow As Integer = FocusedRowHandle
               Dim oRow As DataRow = GetDataRow(nRow)
               Dim oCol As GridColumn = FocusedColumn
               If nRow <> nPrevRow OrElse oRow IsNot oPrevRow Then
                  Dim nOld As Integer = nPrevRow
                  nPrevRow = nRow
                  oPrevRow = oRow
                  RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(nOld, nRow))
               ElseIf oCol IsNot oPrevCol Then
                  Dim oOld As GridColumn = oPrevCol
                  oPrevCol = oCol
                  RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(oOld, oCol))
               Else
                  Exit For
               End If
            Next
         Finally
            bInFocusEvent = False
         End Try
      End Sub

      Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.CurrentCellChanged
         RaiseFocusEvents()
      End Sub

      Private Sub bs_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles bs.ListChanged
         SyncRows()
         RaiseFocusEvents()
      End Sub

      ''' <summary>The grid follows the current row of its binding source when code moves it (not when the list changes or the grid moves).</summary>
      Private Sub bs_PositionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles bs.PositionChanged
         If bSettingPosition OrElse bSyncing OrElse nHold > 0 OrElse dgv Is Nothing OrElse bs.Position = nLastPosition Then Return
         nLastPosition = bs.Position
         If dgv.RowCount <> DataCount + If(NewRowIndex >= 0, 1, 0) Then Return
         If bs.Position >= 0 AndAlso CurrentIndex <> bs.Position Then SetCurrent(bs.Position, FocusedColumn)
      End Sub

      Private Sub dgv_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgv.CellValueNeeded
         e.Value = CellValue(e.RowIndex, ColumnOf(e.ColumnIndex))
      End Sub

      Private Sub dgv_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgv.CellValuePushed
         StoreValue(e.RowIndex, ColumnOf(e.ColumnIndex), e.Value)
      End Sub

      Private Sub dgv_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles dgv.UserDeletingRow
         e.Cancel = True
         Dim dr As DataRow = DrvAt(e.Row.Index)?.Row
         If dr Is Nothing Then Return
         ForgetRowEdit()
         dr.Delete()
      End Sub

      Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
         Dim col As GridColumn = ColumnOf(e.ColumnIndex)
         If col Is Nothing OrElse DataColumnOf(col) Is Nothing OrElse col.OptionsColumn.AllowSort = DefaultBoolean.False OrElse Not bs.SupportsSorting Then Return
         ' A click sorts on that one column alone, ascending, then descending on the next click;
         ' DevExpress also lets Shift+click add a column to the sort and Ctrl+click clear one.
         bs.Sort = col.FieldName & If(bs.Sort = col.FieldName, " DESC", "")
      End Sub

      Private Sub dgv_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv.CellValidating
         If bSyncing OrElse Not dgv.IsCurrentCellInEditMode Then Return
         Dim col As GridColumn = ColumnOf(e.ColumnIndex)
         Dim strErr As String = If(col Is Nothing, "", col.CheckValue(Convert.ToString(e.FormattedValue)))
         If strErr = "" Then Return
         e.Cancel = True
         ShowError(strErr)
      End Sub

      Private Sub dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv.DataError
         e.ThrowException = False
         If (e.Context And (DataGridViewDataErrorContexts.Commit Or DataGridViewDataErrorContexts.Parsing)) = 0 OrElse e.Exception Is Nothing Then Return
         e.Cancel = True
         ShowError(e.Exception.Message)
      End Sub

      ''' <summary>
      ''' Before the focus leaves row nRow: an edited row is validated (ValidateRow); False keeps the focus in it. A row
      ''' typed on the new item row is validated as a row of the table, with its own handle.
      ''' </summary>
      Friend Function RowLeaving(ByVal nRow As Integer) As Boolean
         If dgv.IsCurrentCellInEditMode AndAlso Not dgv.EndEdit() Then Return False
         Dim dr As DataRow = DrvAt(nRow)?.Row
         If dr Is Nothing OrElse dr IsNot drEdited Then Return True
         If dr Is drNew Then drNew = Nothing
         Dim a As New RowAllowEventArgs(HandleOf(nRow), True)
         RaiseEvent ValidateRow(Me, a)
         If a.Allow Then drLeaving = dr : nLeavingHandle = a.RowHandle
         Return a.Allow
      End Function

      ''' <summary>Validates the focused row and stores it as leaving it does (ValidateRow, RowUpdated); False when it is refused.</summary>
      Public Function UpdateCurrentRow() As Boolean
         If dgv Is Nothing OrElse CurrentIndex < 0 OrElse Not RowLeaving(CurrentIndex) Then Return False
         RowLeft(True)
         Return True
      End Function

      ''' <summary>After the focus left the edited row (bLeft): the row is stored and RowUpdated raised.</summary>
      Friend Sub RowLeft(ByVal bLeft As Boolean)
         Dim dr As DataRow = drLeaving
         drLeaving = Nothing
         If Not bLeft OrElse dr Is Nothing Then Return
         If dr Is drEdited Then drEdited = Nothing
         If dr Is drNew Then drNew = Nothing
         RaiseEvent RowUpdated(Me, New RowObjectEventArgs(nLeavingHandle, dr))
      End Sub

      Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
         If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
         ' CustomDrawCell is raised while a cell is formatted, and only the font, back colour and
         ' fore colour set on e.Appearance are used; DevExpress raises it while painting and lets
         ' the handler draw the cell itself through e.Graphics and set e.Handled.
         Dim a As New RowCellCustomDrawEventArgs(HandleOf(e.RowIndex), ColumnOf(e.ColumnIndex), e.Value)
         a.Appearance.Font = If(e.CellStyle.Font, dgv.Font)
         a.Appearance.Options.UseFont = False
         RaiseEvent CustomDrawCell(Me, a)
         If a.Appearance.Options.UseFont Then e.CellStyle.Font = a.Appearance.Font
         If a.Appearance.Options.UseBackColor Then e.CellStyle.BackColor = a.Appearance.BackColor
         If a.Appearance.Options.UseForeColor Then e.CellStyle.ForeColor = a.Appearance.ForeColor
      End Sub

#End Region
   End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
   Public Class GridColumnCollection
      Inherits Collection(Of GridColumn)
      Private ReadOnly oView As GridView

      Friend Sub New(ByVal view As GridView)
         oView = view
      End Sub

      Default Public Overloads ReadOnly Property Item(ByVal strName As String) As GridColumn
         Get
            ' This indexer finds a column by its Name, ignoring case; the DevExpress Columns
            ' indexer with a string finds a column by its FieldName, so code that looks up by
            ' field name finds nothing here when Name and FieldName differ.
            Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, strName, StringComparison.OrdinalIgnoreCase))
         End Get
      End Property

      Public Sub AddRange(ByVal cols As GridColumn())
         For Each c As GridColumn In cols
            Items.Add(c)
            c.View = oView
         Next
         oView.ColumnsChanged()
      End Sub

      Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
         MyBase.InsertItem(index, item)
         item.View = oView
         oView.ColumnsChanged()
      End Sub
   End Class

   Public Class OptionsColumn
      Public Property AllowEdit As Boolean = True
      Public Property [ReadOnly] As Boolean
      Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
   End Class

   Public Class OptionsColumnFilter
      Public Property AllowFilter As Boolean = True
   End Class

   ''' <summary>Kind of cell editor a column shows.</summary>
   Public Enum ColumnEditKind
      Text = 0
      Check = 1
      Combo = 2
   End Enum

   ''' <summary>A column of a GridView, shown as a DataGridView column bound to FieldName.</summary>
   Public Class GridColumn
      Inherits Component
      Private strCaption As String = "", strFormat As String = ""
      Private bVisible As Boolean, nVisibleIndex As Integer = -1, nWidth As Integer = 75, nMaxLength As Integer
      Private eKind As ColumnEditKind = ColumnEditKind.Text
      Private oCheckTrue As Object = True, oCheckFalse As Object = False
      Private oComboSource As Object, strComboDisplay As String = "", strComboValue As String = ""
      Friend DgvColumn As DataGridViewColumn
      Public Property View As GridView
      Public Property Name As String = ""
      Public Property FieldName As String = ""
      Public Property FilterMode As ColumnFilterMode = ColumnFilterMode.Value
      Public Property ToolTip As String = ""
      Public ReadOnly Property AppearanceCell As New AppearanceObjectEx
      Public ReadOnly Property OptionsColumn As New OptionsColumn
      Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

      Public Sub New()
         AddHandler AppearanceCell.Changed, Sub(s, e) Apply()
      End Sub

      Public Property Caption As String
         Get
            Return strCaption
         End Get
         Set(ByVal value As String)
            strCaption = value
            Apply()
         End Set
      End Property

      Public Property Visible As Boolean
         Get
            Return bVisible
         End Get
         Set(ByVal value As Boolean)
            bVisible = value
            If Not value Then nVisibleIndex = -1
            Apply()
         End Set
      End Property

      Public Property VisibleIndex As Integer
         Get
            Return nVisibleIndex
         End Get
         Set(ByVal value As Integer)
            nVisibleIndex = value
            bVisible = value >= 0
            If DgvColumn IsNot Nothing AndAlso value >= 0 AndAlso DgvColumn.DataGridView IsNot Nothing Then DgvColumn.DisplayIndex = Math.Min(value, DgvColumn.DataGridView.Columns.Count - 1)
            Apply()
         End Set
      End Property

      Public Property Width As Integer
         Get
            Return nWidth
         End Get
         Set(ByVal value As Integer)
            nWidth = value
            Apply()
         End Set
      End Property

      ''' <summary>.NET format string of the shown value (numbers, dates).</summary>
      Public Property FormatString As String
         Get
            Return strFormat
         End Get
         Set(ByVal value As String)
            strFormat = value
            Apply()
         End Set
      End Property

      Public Property MaxLength As Integer
         Get
            Return nMaxLength
         End Get
         Set(ByVal value As Integer)
            nMaxLength = value
            Apply()
         End Set
      End Property

      ''' <summary>Shows the column as a check box storing trueValue / falseValue.</summary>
      Public Sub SetCheckEdit(ByVal trueValue As Object, ByVal falseValue As Object)
         eKind = ColumnEditKind.Check
         oCheckTrue = trueValue
         oCheckFalse = falseValue
         View?.ColumnsChanged()
      End Sub

      ''' <summary>Shows the column as a drop-down list of source, showing strDisplay and storing strValue.</summary>
      Public Sub SetComboEdit(ByVal source As Object, ByVal strDisplay As String, ByVal strValue As String)
         eKind = ColumnEditKind.Combo
         oComboSource = source
         strComboDisplay = strDisplay
         strComboValue = strValue
         View?.ColumnsChanged()
      End Sub

      ''' <summary>Whether the user may edit the column's cells.</summary>
      Protected Friend Overridable ReadOnly Property IsEditable As Boolean
         Get
            Return OptionsColumn.AllowEdit AndAlso Not OptionsColumn.ReadOnly
         End Get
      End Property

      ''' <summary>Checks a typed value before it is stored: returns the message telling why it is refused, or "".</summary>
      Public Overridable Function CheckValue(ByVal strText As String) As String
         Return ""
      End Function

      Friend Function CreateGridColumn() As DataGridViewColumn
         Select Case eKind
            Case ColumnEditKind.Check
               DgvColumn = New DataGridViewCheckBoxColumn With {.TrueValue = oCheckTrue, .FalseValue = oCheckFalse}
            Case ColumnEditKind.Combo
               DgvColumn = New DataGridViewComboBoxColumn With {.DataSource = oComboSource, .DisplayMember = strComboDisplay, .ValueMember = strComboValue,
                  .DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton}
            Case Else
               DgvColumn = New DataGridViewTextBoxColumn
         End Select
         DgvColumn.Name = Name
         DgvColumn.Tag = Me
         Apply()
         Return DgvColumn
      End Function

      Protected Friend Sub Apply()
         If DgvColumn Is Nothing Then Return
         DgvColumn.HeaderText = strCaption
         DgvColumn.Visible = bVisible
         DgvColumn.Width = Math.Max(nWidth, 5)
         DgvColumn.ReadOnly = View Is Nothing OrElse Not View.CanEditColumn(Me)
         DgvColumn.SortMode = If(OptionsColumn.AllowSort = DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Programmatic)
         DgvColumn.ToolTipText = ToolTip
         Dim st As DataGridViewCellStyle = DgvColumn.DefaultCellStyle
         st.Format = strFormat
         st.BackColor = If(AppearanceCell.Options.UseBackColor, AppearanceCell.BackColor, Color.Empty)
         st.WrapMode = If(AppearanceCell.TextOptions.WordWrap = WordWrap.Wrap, DataGridViewTriState.True, DataGridViewTriState.NotSet)
         Select Case AppearanceCell.TextOptions.HAlignment
            Case HorzAlignment.Far
               st.Alignment = DataGridViewContentAlignment.MiddleRight
            Case HorzAlignment.Center
               st.Alignment = DataGridViewContentAlignment.MiddleCenter
            Case HorzAlignment.Near
               st.Alignment = DataGridViewContentAlignment.MiddleLeft
         End Select
         If TypeOf DgvColumn Is DataGridViewTextBoxColumn AndAlso nMaxLength > 0 Then CType(DgvColumn, DataGridViewTextBoxColumn).MaxInputLength = nMaxLength
      End Sub
   End Class
End Namespace
