' Stand-in for DevExpress XtraGrid views (DevExpress.XtraGrid.Views.Base / .Grid): BaseView, ColumnView,
' GridView with their options, appearances, event args and enums. The view works over the DataView of
' its GridControl's DataSource (row handle = index in the DataView) and keeps the GridControl's hosted
' DataGridView in step with it (columns, focused row, edits by the user).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Never = 0
        Always = 1
        Auto = 2
    End Enum

    Public Enum ShowButtonModeEnum
        [Default] = 0
        ShowAlways = 1
        ShowForFocusedCell = 2
        ShowForFocusedRow = 3
        ShowOnlyInEditor = 4
    End Enum

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    Public Enum GridAnimationType
        [Default] = 0
        AnimateAllContent = 1
        AnimateFocusedItem = 2
        NeverAnimate = 3
    End Enum

    Partial Public Class CellValueChangedEventArgs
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

    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    Partial Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    ' Appearances of the parts of a view (each only holds its settings; Row/HeaderPanel fonts and
    ' colours are put on the hosted grid).
    Partial Public Class ColumnViewAppearances
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject
        Public ReadOnly Property CustomizationFormHint As New AppearanceObject
        Public ReadOnly Property DetailTip As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FilterCloseButton As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property FixedLine As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupButton As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property Lines As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property RowSeparator As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property TopNewRow As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
        Public ReadOnly Property ViewCaption As New AppearanceObject
    End Class

    ' Base of all views: the link to the GridControl and the control events.
    Partial Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Friend mGrid As GridControl
        Protected mInitCount As Integer

        Public Property Name As String = ""
        Public Property PaintStyleName As String = ""
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property DetailTabHeaderLocation As DevExpress.XtraTab.TabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Public Property Tag As Object
        Public Property ViewCaption As String = ""

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler

        ' The designer sets it after the GridControl's MainView; a view set on a grid without a MainView becomes it.
        Public Property GridControl As GridControl
            Get
                Return mGrid
            End Get
            Set(ByVal value As GridControl)
                If value Is mGrid Then Return
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then
                    value.MainView = Me
                Else
                    mGrid = value
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mInitCount > 0 Then mInitCount -= 1
            If mInitCount = 0 Then OnDataSourceChanged()
        End Sub

        Public Overridable Sub BeginUpdate()
            mInitCount += 1
        End Sub

        Public Overridable Sub EndUpdate()
            EndInit()
        End Sub

        Friend Overridable Sub Attach(ByVal grid As GridControl)
            mGrid = grid
            AddHandler grid.Click, AddressOf GridClick
            AddHandler grid.DoubleClick, AddressOf GridDoubleClick
            AddHandler grid.KeyDown, AddressOf GridKeyDown
            AddHandler grid.KeyPress, AddressOf GridKeyPress
            AddHandler grid.KeyUp, AddressOf GridKeyUp
            AddHandler grid.GotFocus, AddressOf GridGotFocus
            AddHandler grid.LostFocus, AddressOf GridLostFocus
            OnDataSourceChanged()
        End Sub

        Friend Overridable Sub Detach()
            If mGrid Is Nothing Then Return
            RemoveHandler mGrid.Click, AddressOf GridClick
            RemoveHandler mGrid.DoubleClick, AddressOf GridDoubleClick
            RemoveHandler mGrid.KeyDown, AddressOf GridKeyDown
            RemoveHandler mGrid.KeyPress, AddressOf GridKeyPress
            RemoveHandler mGrid.KeyUp, AddressOf GridKeyUp
            RemoveHandler mGrid.GotFocus, AddressOf GridGotFocus
            RemoveHandler mGrid.LostFocus, AddressOf GridLostFocus
            mGrid = Nothing
        End Sub

        Private Sub GridClick(ByVal s As Object, ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Private Sub GridDoubleClick(ByVal s As Object, ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Private Sub GridKeyDown(ByVal s As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Private Sub GridKeyPress(ByVal s As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
        Private Sub GridKeyUp(ByVal s As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub
        Private Sub GridGotFocus(ByVal s As Object, ByVal e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub
        Private Sub GridLostFocus(ByVal s As Object, ByVal e As EventArgs)
            RaiseEvent LostFocus(Me, e)
        End Sub

        Friend Overridable Sub OnDataSourceChanged()
        End Sub

        Public Overridable Sub LayoutChanged()
        End Sub

        Public Sub Focus()
            If mGrid IsNot Nothing Then mGrid.Grid.Focus()
        End Sub

        Public ReadOnly Property IsFocusedView As Boolean
            Get
                Return mGrid IsNot Nothing AndAlso mGrid.ContainsFocus
            End Get
        End Property

        Public Overridable Sub RefreshData()
        End Sub

        Public Sub Invalidate()
            If mGrid IsNot Nothing Then mGrid.Grid.Invalidate()
        End Sub
    End Class

    ' A view of rows and columns over the bound DataView.
    Partial Public Class ColumnView
        Inherits BaseView

        Private ReadOnly mColumns As New GridColumnCollection
        Private mFocused As Integer = 0
        Private mFocusedColumn As GridColumn
        Private mSyncing As Boolean
        Private mBound As Boolean
        Private mSettingValue As Boolean
        Private mEndingEdit As Boolean

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As EventHandler

        Public ReadOnly Property OptionsBehavior As New Views.Grid.GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New Views.Grid.GridOptionsCustomization
        Public ReadOnly Property OptionsDetail As New Views.Grid.GridOptionsDetail
        Public ReadOnly Property OptionsNavigation As New Views.Grid.GridOptionsNavigation
        Public ReadOnly Property OptionsSelection As New Views.Grid.GridOptionsSelection
        Public ReadOnly Property OptionsView As New Views.Grid.GridOptionsView
        Public ReadOnly Property Appearance As New ColumnViewAppearances
        Public ReadOnly Property AppearancePrint As New ColumnViewAppearances

        Public Sub New()
            mColumns.View = Me
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        ' The rows the view works over.
        Public ReadOnly Property DataView As DataView
            Get
                If mGrid Is Nothing Then Return Nothing
                Return mGrid.ResolveDataView()
            End Get
        End Property

        Public ReadOnly Property DataSource As Object
            Get
                Return DataView
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Dim dv As DataView = DataView
                If dv Is Nothing Then Return 0
                Return dv.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function IsNewItemRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        Public Function IsGroupRow(ByVal rowHandle As Integer) As Boolean
            ' Always False in this stub, which never groups rows; in DevExpress it is True for the
            ' handles of group rows.
            Return False
        End Function

        Friend Function NextVisibleIndex() As Integer
            Dim n As Integer = 0
            For Each c As GridColumn In mColumns
                If c.Visible AndAlso c.VisibleIndex >= n Then n = c.VisibleIndex + 1
            Next
            Return n
        End Function

        ' ---- focused row / column ----

        Public Property FocusedRowHandle As Integer
            Get
                Dim n As Integer = RowCount
                If n = 0 Then Return GridControl.InvalidRowHandle
                If mFocused >= n Then mFocused = n - 1
                If mFocused < 0 Then mFocused = 0
                Return mFocused
            End Get
            Set(ByVal value As Integer)
                Dim prev As Integer = FocusedRowHandle
                mFocused = value
                Dim now As Integer = FocusedRowHandle
                SyncGridCurrent()
                If now <> prev Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                If mFocusedColumn Is Nothing Then
                    Dim vis = VisibleColumnsOrdered()
                    If vis.Count > 0 Then Return vis(0)
                End If
                Return mFocusedColumn
            End Get
            Set(ByVal value As GridColumn)
                mFocusedColumn = value
                SyncGridCurrent()
                RaiseEvent FocusedColumnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return VisibleColumnsOrdered()
            End Get
        End Property

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub MoveNext()
            If FocusedRowHandle < RowCount - 1 Then FocusedRowHandle = FocusedRowHandle + 1
        End Sub

        Public Sub MovePrev()
            If FocusedRowHandle > 0 Then FocusedRowHandle = FocusedRowHandle - 1
        End Sub

        Public Sub MoveBy(ByVal delta As Integer)
            FocusedRowHandle = Math.Max(0, Math.Min(RowCount - 1, FocusedRowHandle + delta))
        End Sub

        ''' <summary>
        ''' Empty body in this stub, so the selection never changes; in DevExpress it adds the row
        ''' to the selection when multiple selection is on.
        ''' </summary>
        Public Sub SelectRow(ByVal rowHandle As Integer)
        End Sub

        ''' <summary>
        ''' Empty body in this stub; in DevExpress it removes the row from the selection.
        ''' </summary>
        Public Sub UnselectRow(ByVal rowHandle As Integer)
        End Sub

        ''' <summary>
        ''' Empty body in this stub; in DevExpress it deselects every selected row.
        ''' </summary>
        Public Sub ClearSelection()
        End Sub

        ''' <summary>
        ''' Empty body in this stub; in DevExpress it selects all rows when multiple selection is
        ''' on.
        ''' </summary>
        Public Sub SelectAll()
        End Sub

        ''' <summary>
        ''' Gives only the focused row's handle, or an empty array when the view has no rows,
        ''' whatever the selection calls above did; in DevExpress it returns the handles of every
        ''' selected row.
        ''' </summary>
        Public Function GetSelectedRows() As Integer()
            If RowCount = 0 Then Return New Integer() {}
            Return New Integer() {FocusedRowHandle}
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                ' Never more than 1 in this stub, since the focused row stands in for the
                ' selection; in DevExpress it counts every selected row.
                Return If(RowCount = 0, 0, 1)
            End Get
        End Property

        ' ---- cell values ----

        Private Function FieldOf(ByVal column As Object) As String
            If column Is Nothing Then Return ""
            If TypeOf column Is GridColumn Then Return DirectCast(column, GridColumn).FieldName
            Return Convert.ToString(column)
        End Function

        Private Function ColumnOf(ByVal column As Object) As GridColumn
            If TypeOf column Is GridColumn Then Return column
            Dim f As String = Convert.ToString(column)
            Dim c As GridColumn = mColumns.ColumnByFieldName(f)
            If c Is Nothing Then c = mColumns.ColumnByName(f)
            Return c
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return DataView(rowHandle).Row
        End Function

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return DataView(rowHandle)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Dim r As DataRow = GetDataRow(rowHandle)
            If r Is Nothing Then Return -1
            Return r.Table.Rows.IndexOf(r)
        End Function

        Public Function GetRowHandle(ByVal dataSourceIndex As Integer) As Integer
            Dim dv As DataView = DataView
            If dv Is Nothing OrElse dataSourceIndex < 0 OrElse dataSourceIndex >= dv.Table.Rows.Count Then Return GridControl.InvalidRowHandle
            Return HandleOfRow(dv.Table.Rows(dataSourceIndex))
        End Function

        Private Function HandleOfRow(ByVal row As DataRow) As Integer
            Dim dv As DataView = DataView
            If dv Is Nothing Then Return GridControl.InvalidRowHandle
            For i As Integer = 0 To dv.Count - 1
                If dv(i).Row Is row Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As Object) As Object
            Dim r As DataRow = GetDataRow(rowHandle)
            If r Is Nothing Then Return Nothing
            Dim f As String = FieldOf(column)
            If Not r.Table.Columns.Contains(f) Then Return Nothing
            If r.RowState = DataRowState.Deleted Then Return Nothing
            Return r(f)
        End Function

        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As Object) As String
            Dim v As Object = GetRowCellValue(rowHandle, column)
            Dim c As GridColumn = ColumnOf(column)
            If c IsNot Nothing Then
                If c.DisplayFormat.FormatType <> FormatType.None AndAlso c.DisplayFormat.FormatString <> "" Then Return c.DisplayFormat.GetDisplayText(v)
                If c.ColumnEdit IsNot Nothing Then Return c.ColumnEdit.GetDisplayText(v)
            End If
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToString(v)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As Object) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal column As Object) As String
            Return GetRowCellDisplayText(FocusedRowHandle, column)
        End Function

        Public ReadOnly Property FocusedValue As Object
            Get
                Return GetFocusedRowCellValue(FocusedColumn)
            End Get
        End Property

        ' Writes a cell of the DataTable and raises CellValueChanged.
        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As Object, ByVal value As Object)
            Dim r As DataRow = GetDataRow(rowHandle)
            If r Is Nothing Then Return
            Dim f As String = FieldOf(column)
            If Not r.Table.Columns.Contains(f) Then Return
            Dim v As Object = If(value Is Nothing, DBNull.Value, value)
            mSettingValue = True
            Try
                Try
                    r(f) = v
                Catch ex As ArgumentException
                    ' a value the column's type can't take (e.g. "" for a number) leaves the cell empty
                    If TypeOf v Is String AndAlso Trim(v) = "" AndAlso r.Table.Columns(f).AllowDBNull Then r(f) = DBNull.Value Else Throw
                End Try
            Finally
                mSettingValue = False
            End Try
            Dim c As GridColumn = ColumnOf(column)
            If c Is Nothing Then
                c = New GridColumn()
                c.FieldName = f
                c.Name = f
            End If
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, c, value))
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As Object, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Property EditingValue As Object
            Get
                If mGrid IsNot Nothing AndAlso mGrid.Grid.IsCurrentCellInEditMode Then Return mGrid.Grid.CurrentCell.EditedFormattedValue
                Return GetFocusedRowCellValue(FocusedColumn)
            End Get
            Set(ByVal value As Object)
                SetFocusedRowCellValue(FocusedColumn, value)
            End Set
        End Property

        ' ---- rows ----

        ' Adds a row to the DataTable and focuses it.
        Public Sub AddNewRow()
            Dim dv As DataView = DataView
            If dv Is Nothing Then Return
            PostEditor()
            Dim t As DataTable = dv.Table
            Dim r As DataRow = t.NewRow()
            t.Rows.Add(r)
            Dim h As Integer = HandleOfRow(r)
            If h <> GridControl.InvalidRowHandle Then FocusedRowHandle = h
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            Dim r As DataRow = GetDataRow(rowHandle)
            If r Is Nothing Then Return
            ' A row the form deletes while the user's edit ends goes once the DataGridView is done (under Mono its
            ' Tab would enter a cell of the removed row).
            If mEndingEdit AndAlso mGrid.IsHandleCreated Then
                mGrid.BeginInvoke(New Action(Sub() If r.RowState <> DataRowState.Deleted AndAlso r.RowState <> DataRowState.Detached Then DeleteRow(HandleOfRow(r))))
                Return
            End If
            If mGrid IsNot Nothing Then mGrid.Grid.CancelEdit()
            Dim prev As Integer = FocusedRowHandle
            r.Delete()
            Dim now As Integer = FocusedRowHandle
            SyncGridCurrent()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
        End Sub

        Public Sub DeleteSelectedRows()
            ' Deletes only the focused row in this stub; in DevExpress it deletes every selected
            ' row.
            If RowCount > 0 Then DeleteRow(FocusedRowHandle)
        End Sub

        ' ---- editing ----

        Public Function PostEditor() As Boolean
            ' Returns True in this stub even when the commit throws, because the exception is
            ' swallowed; in DevExpress it returns False when the editor's value cannot be posted.
            If mGrid Is Nothing Then Return True
            Try
                If mGrid.Grid.IsCurrentCellInEditMode Then mGrid.Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                mGrid.Grid.EndEdit()
            Catch
            End Try
            Return True
        End Function

        Public Sub CloseEditor()
            PostEditor()
        End Sub

        Public Sub HideEditor()
            If mGrid IsNot Nothing Then mGrid.Grid.CancelEdit()
        End Sub

        Public Sub ShowEditor()
            If mGrid IsNot Nothing AndAlso mGrid.Grid.CurrentCell IsNot Nothing Then mGrid.Grid.BeginEdit(True)
        End Sub

        ''' <summary>
        ''' Returns True in this stub even when EndEdit throws, because the exception is swallowed;
        ''' in DevExpress it returns False when the row fails validation.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            PostEditor()
            Dim r As DataRow = GetFocusedDataRow()
            If r IsNot Nothing Then
                Try
                    r.EndEdit()
                Catch
                End Try
            End If
            Return True
        End Function

        Public Overrides Sub RefreshData()
            If mGrid Is Nothing Then Return
            mGrid.Grid.Refresh()
        End Sub

        Public Sub RefreshRow(ByVal rowHandle As Integer)
            If mGrid IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < mGrid.Grid.Rows.Count Then mGrid.Grid.InvalidateRow(rowHandle)
        End Sub

        Public Sub PopulateColumns()
            Dim dv As DataView = DataView
            If dv Is Nothing Then Return
            mColumns.Clear()
            For Each dc As DataColumn In dv.Table.Columns
                Dim c As GridColumn = mColumns.AddField(dc.ColumnName)
                c.Visible = True
            Next
        End Sub

        Public Sub BestFitColumns()
            If mGrid IsNot Nothing Then mGrid.Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        End Sub

        ' Sum/Count/Min/Max/Average of a field over the view's rows.
        Friend Function CalcSummary(ByVal kind As DevExpress.Data.SummaryItemType, ByVal field As String) As Object
            Dim dv As DataView = DataView
            If kind = DevExpress.Data.SummaryItemType.Count Then Return If(dv Is Nothing, 0, dv.Count)
            If dv Is Nothing OrElse Not dv.Table.Columns.Contains(field) Then Return Nothing
            Dim sum As Decimal = 0, n As Integer = 0
            Dim best As Object = Nothing
            For i As Integer = 0 To dv.Count - 1
                Dim v As Object = dv(i)(field)
                If v Is Nothing OrElse IsDBNull(v) Then Continue For
                Select Case kind
                    Case DevExpress.Data.SummaryItemType.Sum, DevExpress.Data.SummaryItemType.Average
                        Dim d As Decimal
                        If Decimal.TryParse(Convert.ToString(v), d) Then sum += d : n += 1
                    Case DevExpress.Data.SummaryItemType.Min
                        If best Is Nothing OrElse Comparer.Default.Compare(v, best) < 0 Then best = v
                    Case DevExpress.Data.SummaryItemType.Max
                        If best Is Nothing OrElse Comparer.Default.Compare(v, best) > 0 Then best = v
                End Select
            Next
            Select Case kind
                Case DevExpress.Data.SummaryItemType.Sum : Return sum
                Case DevExpress.Data.SummaryItemType.Average : Return If(n = 0, Nothing, CObj(sum / n))
                Case DevExpress.Data.SummaryItemType.Min, DevExpress.Data.SummaryItemType.Max : Return best
            End Select
            Return Nothing
        End Function

        Public Sub UpdateTotalSummary()
            ' summaries are worked out when read
        End Sub

        ''' <summary>
        ''' Empty body in this stub; in DevExpress it recalculates the view's summaries.
        ''' </summary>
        Public Sub UpdateSummary()
        End Sub

        Public Function GetColumnSummaryValue(ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return column.SummaryItem.SummaryValue
        End Function

        ' ---- the hosted DataGridView ----

        Private Function VisibleColumnsOrdered() As List(Of GridColumn)
            Dim l As New List(Of GridColumn)
            For Each c As GridColumn In mColumns
                If c.Visible AndAlso c.VisibleIndex >= 0 Then l.Add(c)
            Next
            l.Sort(Function(a, b) If(a.VisibleIndex <> b.VisibleIndex, a.VisibleIndex.CompareTo(b.VisibleIndex), mColumns.IndexOf(a).CompareTo(mColumns.IndexOf(b))))
            Return l
        End Function

        Friend Overrides Sub Attach(ByVal grid As GridControl)
            MyBase.Attach(grid)
            Dim g As DataGridView = grid.Grid
            AddHandler g.CurrentCellChanged, AddressOf GridCurrentCellChanged
            AddHandler g.DataBindingComplete, AddressOf GridDataBindingComplete
            AddHandler g.CellValueChanged, AddressOf GridCellValueChanged
            AddHandler g.DataError, AddressOf GridDataError
            AddHandler g.CellBeginEdit, AddressOf GridCellBeginEdit
            AddHandler g.CellPainting, AddressOf GridCellPainting
            AddHandler g.CellMouseClick, AddressOf GridCellMouseClick
            AddHandler g.KeyDown, AddressOf GridKeyDownButton
            AddHandler g.CurrentCellDirtyStateChanged, AddressOf GridDirtyStateChanged
        End Sub

        Friend Overrides Sub Detach()
            If mGrid IsNot Nothing Then
                Dim g As DataGridView = mGrid.Grid
                RemoveHandler g.CurrentCellChanged, AddressOf GridCurrentCellChanged
                RemoveHandler g.DataBindingComplete, AddressOf GridDataBindingComplete
                RemoveHandler g.CellValueChanged, AddressOf GridCellValueChanged
                RemoveHandler g.DataError, AddressOf GridDataError
                RemoveHandler g.CellBeginEdit, AddressOf GridCellBeginEdit
                RemoveHandler g.CellPainting, AddressOf GridCellPainting
                RemoveHandler g.CellMouseClick, AddressOf GridCellMouseClick
                RemoveHandler g.KeyDown, AddressOf GridKeyDownButton
                RemoveHandler g.CurrentCellDirtyStateChanged, AddressOf GridDirtyStateChanged
            End If
            MyBase.Detach()
        End Sub

        Friend Overrides Sub OnDataSourceChanged()
            If mGrid Is Nothing OrElse mInitCount > 0 Then Return
            Dim dv As DataView = DataView
            If dv IsNot Nothing AndAlso mColumns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then PopulateColumns()
            BuildGridColumns()
            mSyncing = True
            Try
                If Not Object.ReferenceEquals(mGrid.Grid.DataSource, dv) Then
                    mBound = False
                    mGrid.Grid.DataSource = dv
                End If
            Finally
                mSyncing = False
            End Try
            mFocused = 0
            SyncGridCurrent()
        End Sub

        Public Overrides Sub LayoutChanged()
            If mGrid Is Nothing OrElse mInitCount > 0 Then Return
            BuildGridColumns()
            SyncGridCurrent()
        End Sub

        Private Sub BuildGridColumns()
            Dim g As DataGridView = mGrid.Grid
            mSyncing = True
            Try
                g.Columns.Clear()
                g.RowHeadersVisible = OptionsView.ShowIndicator
                g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                If OptionsView.RowHeight > 0 Then g.RowTemplate.Height = OptionsView.RowHeight
                Dim gv = TryCast(Me, Views.Grid.GridView)
                If gv IsNot Nothing AndAlso gv.RowHeight > 0 Then g.RowTemplate.Height = gv.RowHeight
                If Appearance.Row.Options.UseFont AndAlso Appearance.Row.Font IsNot Nothing Then g.DefaultCellStyle.Font = Appearance.Row.Font
                If Appearance.HeaderPanel.Options.UseFont AndAlso Appearance.HeaderPanel.Font IsNot Nothing Then g.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.Font
                g.ReadOnly = Not OptionsBehavior.Editable
                For Each c As GridColumn In VisibleColumnsOrdered()
                    Dim gc As DataGridViewColumn
                    Dim ce = TryCast(c.ColumnEdit, RepositoryItemCheckEdit)
                    If ce IsNot Nothing Then
                        Dim cc As New DataGridViewCheckBoxColumn()
                        cc.TrueValue = ce.ValueChecked
                        cc.FalseValue = ce.ValueUnchecked
                        cc.ReadOnly = True ' toggled by ToggleCheck, so both runtimes behave alike
                        gc = cc
                    Else
                        gc = New DataGridViewTextBoxColumn()
                    End If
                    gc.Name = c.Name
                    gc.DataPropertyName = c.FieldName
                    gc.HeaderText = c.GetCaption()
                    gc.Tag = c
                    gc.Width = Math.Max(c.Width, 5)
                    gc.FillWeight = Math.Max(c.Width, 1)
                    gc.ReadOnly = ce IsNot Nothing OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly OrElse Not OptionsBehavior.Editable
                    Dim be = TryCast(c.ColumnEdit, RepositoryItemButtonEdit)
                    If be IsNot Nothing AndAlso (be.ReadOnly OrElse be.TextEditStyle <> TextEditStyles.Standard) Then gc.ReadOnly = True
                    gc.SortMode = If(c.OptionsColumn.AllowSort = DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                    Dim fmt As FormatInfo = c.DisplayFormat
                    If fmt.FormatType = FormatType.None AndAlso c.ColumnEdit IsNot Nothing Then fmt = c.ColumnEdit.DisplayFormat
                    If fmt.FormatType <> FormatType.None AndAlso fmt.FormatString <> "" AndAlso Not fmt.FormatString.Contains("{") Then gc.DefaultCellStyle.Format = fmt.FormatString
                    Select Case c.AppearanceCell.TextOptions.HAlignment
                        Case HorzAlignment.Far : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case HorzAlignment.Center : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case HorzAlignment.Near : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        Case Else
                            If fmt.FormatType = FormatType.Numeric OrElse TypeOf c.ColumnEdit Is RepositoryItemCalcEdit Then gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    If c.AppearanceCell.Options.UseBackColor AndAlso Not c.AppearanceCell.BackColor.IsEmpty Then gc.DefaultCellStyle.BackColor = c.AppearanceCell.BackColor
                    If c.AppearanceCell.Options.UseForeColor AndAlso Not c.AppearanceCell.ForeColor.IsEmpty Then gc.DefaultCellStyle.ForeColor = c.AppearanceCell.ForeColor
                    If c.AppearanceCell.Options.UseFont AndAlso c.AppearanceCell.Font IsNot Nothing Then gc.DefaultCellStyle.Font = c.AppearanceCell.Font
                    g.Columns.Add(gc)
                Next
            Finally
                mSyncing = False
            End Try
        End Sub

        ' Puts the DataGridView's current cell on the focused row/column.
        Private Sub SyncGridCurrent()
            If mGrid Is Nothing Then Return
            Dim g As DataGridView = mGrid.Grid
            Dim h As Integer = FocusedRowHandle
            If h < 0 OrElse h >= g.Rows.Count OrElse g.Columns.Count = 0 Then Return
            Dim col As Integer = 0
            Dim fc As GridColumn = mFocusedColumn
            If fc IsNot Nothing AndAlso g.Columns.Contains(fc.Name) AndAlso fc.Name <> "" Then col = g.Columns(fc.Name).Index
            If g.CurrentCell IsNot Nothing AndAlso g.CurrentCell.RowIndex = h AndAlso (fc Is Nothing OrElse g.CurrentCell.ColumnIndex = col) Then Return
            If fc Is Nothing AndAlso g.CurrentCell IsNot Nothing Then col = g.CurrentCell.ColumnIndex
            mSyncing = True
            Try
                g.CurrentCell = g.Rows(h).Cells(col)
            Catch
            Finally
                mSyncing = False
            End Try
        End Sub

        Private Sub GridDataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs)
            mBound = True
            SyncGridCurrent()
        End Sub

        Private Sub GridCurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mSyncing OrElse Not mBound Then Return
            Dim g As DataGridView = mGrid.Grid
            If g.CurrentCell Is Nothing Then Return
            Dim gc As GridColumn = TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)
            If gc IsNot Nothing AndAlso gc IsNot mFocusedColumn Then
                mFocusedColumn = gc
                RaiseEvent FocusedColumnChanged(Me, EventArgs.Empty)
            End If
            Dim prev As Integer = FocusedRowHandle
            mFocused = g.CurrentCell.RowIndex
            Dim now As Integer = FocusedRowHandle
            If now <> prev Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
        End Sub

        ' A value the user typed has reached the row.
        Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If mSyncing OrElse mSettingValue OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim g As DataGridView = mGrid.Grid
            Dim gc As GridColumn = TryCast(g.Columns(e.ColumnIndex).Tag, GridColumn)
            If gc Is Nothing Then Return
            Dim v As Object = GetRowCellValue(e.RowIndex, gc)
            mEndingEdit = True
            Try
                RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(e.RowIndex, gc, v))
                RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, gc, v))
            Finally
                mEndingEdit = False
            End Try
        End Sub

        ' A click (or Space) on an editable check cell flips it between ValueChecked and ValueUnchecked.
        Private Function ToggleCheck(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As Boolean
            If rowIndex < 0 OrElse columnIndex < 0 Then Return False
            Dim gc As GridColumn = TryCast(mGrid.Grid.Columns(columnIndex).Tag, GridColumn)
            If gc Is Nothing Then Return False
            Dim ce = TryCast(gc.ColumnEdit, RepositoryItemCheckEdit)
            If ce Is Nothing Then Return False
            If ce.ReadOnly OrElse Not gc.OptionsColumn.AllowEdit OrElse gc.OptionsColumn.ReadOnly OrElse Not OptionsBehavior.Editable Then Return False
            If FocusedRowHandle <> rowIndex Then FocusedRowHandle = rowIndex
            mFocusedColumn = gc
            Dim v As Object = GetRowCellValue(rowIndex, gc)
            Dim isOn As Boolean = Object.Equals(v, ce.ValueChecked) OrElse (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Convert.ToString(v) = Convert.ToString(ce.ValueChecked))
            SetRowCellValue(rowIndex, gc, If(isOn, ce.ValueUnchecked, ce.ValueChecked))
            ce.RaiseCheckedChanged(ce, EventArgs.Empty)
            Return True
        End Function

        Private Sub GridDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim g As DataGridView = mGrid.Grid
            If g.IsCurrentCellDirty AndAlso TypeOf g.CurrentCell Is DataGridViewCheckBoxCell Then g.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub GridDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Private Sub GridCellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            Dim gc As GridColumn = TryCast(mGrid.Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If gc IsNot Nothing AndAlso (Not gc.OptionsColumn.AllowEdit OrElse gc.OptionsColumn.ReadOnly) Then e.Cancel = True
        End Sub

        Private Function ButtonItemOf(ByVal columnIndex As Integer) As RepositoryItemButtonEdit
            If columnIndex < 0 Then Return Nothing
            Dim gc As GridColumn = TryCast(mGrid.Grid.Columns(columnIndex).Tag, GridColumn)
            If gc Is Nothing Then Return Nothing
            Dim be = TryCast(gc.ColumnEdit, RepositoryItemButtonEdit)
            If be Is Nothing OrElse TypeOf be Is RepositoryItemCalcEdit OrElse TypeOf be Is RepositoryItemDateEdit Then Return Nothing
            Return be
        End Function

        ' ButtonEdit / ComboBox cells show a small button at their right on the focused row.
        Private Sub GridCellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex <> FocusedRowHandle Then Return
            Dim be = ButtonItemOf(e.ColumnIndex)
            If be Is Nothing Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All)
            Dim r As New Rectangle(e.CellBounds.Right - 18, e.CellBounds.Top + 1, 17, e.CellBounds.Height - 3)
            ButtonRenderer.DrawButton(e.Graphics, r, If(TypeOf be Is RepositoryItemComboBox, "v", "..."), SystemFonts.DefaultFont, False, VisualStyles.PushButtonState.Normal)
            e.Handled = True
        End Sub

        Private Sub GridCellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If e.Button = MouseButtons.Left AndAlso ToggleCheck(e.RowIndex, e.ColumnIndex) Then Return
            Dim be = ButtonItemOf(e.ColumnIndex)
            If be Is Nothing Then Return
            Dim w As Integer = mGrid.Grid.Columns(e.ColumnIndex).Width
            If e.X >= w - 18 Then PressCellButton(e.RowIndex, e.ColumnIndex, be)
        End Sub

        Private Sub GridKeyDownButton(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.Handled Then Return
            Dim g As DataGridView = mGrid.Grid
            If g.CurrentCell Is Nothing Then Return
            If e.KeyCode = Keys.Space AndAlso ToggleCheck(g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex) Then
                e.Handled = True
                Return
            End If
            If e.KeyCode <> Keys.F4 Then Return
            Dim be = ButtonItemOf(g.CurrentCell.ColumnIndex)
            If be Is Nothing Then Return
            PressCellButton(g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex, be)
            e.Handled = True
        End Sub

        ' The cell's button: a combo offers its Items, a button editor raises ButtonClick.
        Private Sub PressCellButton(ByVal rowIndex As Integer, ByVal columnIndex As Integer, ByVal be As RepositoryItemButtonEdit)
            Dim g As DataGridView = mGrid.Grid
            If FocusedRowHandle <> rowIndex Then FocusedRowHandle = rowIndex
            Dim gc As GridColumn = TryCast(g.Columns(columnIndex).Tag, GridColumn)
            mFocusedColumn = gc
            PostEditor()
            Dim cb = TryCast(be, RepositoryItemComboBox)
            If cb IsNot Nothing Then
                If cb.ReadOnly OrElse cb.Items.Count = 0 Then Return
                Dim menu As New ContextMenuStrip()
                For Each it As Object In cb.Items
                    Dim item As Object = it
                    menu.Items.Add(Convert.ToString(item), Nothing, Sub(s, a) SetRowCellValue(rowIndex, gc, Convert.ToString(item)))
                Next
                Dim r As Rectangle = g.GetCellDisplayRectangle(columnIndex, rowIndex, False)
                menu.Show(g, New Point(r.Left, r.Bottom))
                Return
            End If
            Dim b As EditorButton = If(be.Buttons.Count > 0, be.Buttons(0), New EditorButton())
            be.RaiseButtonClick(be, New ButtonPressedEventArgs(b))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum ScrollStyleFlags
        None = 0
        LiveVertScroll = 1
        LiveHorzScroll = 2
    End Enum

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

    Public Enum GroupDrawMode
        [Default] = 0
        Standard = 1
        Office2003 = 2
        Office = 3
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum DetailExpandButtonMode
        [Default] = 0
        AlwaysEnabled = 1
        CheckDefaultDetail = 2
        CheckAllDetails = 3
    End Enum

    Partial Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoPopulateColumns As Boolean = True
        Public Property CacheValuesOnRowUpdating As DevExpress.Data.CacheRowValuesMode = DevExpress.Data.CacheRowValuesMode.CacheAll
        Public Property EditorShowMode As EditorShowMode = EditorShowMode.Default
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoSelectAllInEditor As Boolean = True
        Public Property ImmediateUpdateRowPosition As Boolean = True
    End Class

    Partial Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Partial Public Class GridOptionsDetail
        Public Property SmartDetailExpandButtonMode As DetailExpandButtonMode = DetailExpandButtonMode.Default
        Public Property EnableMasterViewMode As Boolean = True
        Public Property ShowDetailTabs As Boolean = True
    End Class

    Partial Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
        Public Property AutoMoveRowFocus As Boolean = True
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Partial Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode = GridMultiSelectMode.RowSelect
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Partial Public Class GridOptionsView
        Public Property AnimationType As Base.GridAnimationType = Base.GridAnimationType.Default
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property GroupDrawMode As GroupDrawMode = GroupDrawMode.Default
        Public Property HeaderFilterButtonShowMode As DevExpress.XtraEditors.Controls.FilterButtonShowMode = DevExpress.XtraEditors.Controls.FilterButtonShowMode.Default
        Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode = Base.ShowFilterPanelMode.Default
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property RowHeight As Integer
    End Class

    ' The table view of a grid.
    Partial Public Class GridView
        Inherits Base.ColumnView
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
        Public Property HorzScrollVisibility As Base.ScrollVisibility = Base.ScrollVisibility.Auto
        Public Property VertScrollVisibility As Base.ScrollVisibility = Base.ScrollVisibility.Auto
        Public Property ScrollStyle As ScrollStyleFlags = ScrollStyleFlags.None
        Public Property RowHeight As Integer = -1
        Public Property ShowButtonMode As Base.ShowButtonModeEnum = Base.ShowButtonModeEnum.Default
        Public Property GroupPanelText As String = ""
        Public Property NewItemRowText As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal grid As GridControl)
            If grid IsNot Nothing Then grid.MainView = Me
        End Sub

        ''' <summary>
        ''' Empty body in this stub, which has no groups; in DevExpress it expands every group row.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub

        ''' <summary>
        ''' Empty body in this stub; in DevExpress it collapses every group row.
        ''' </summary>
        Public Sub CollapseAllGroups()
        End Sub

        Public Sub ClearSorting()
            Dim dv As DataView = DataView
            If dv IsNot Nothing Then dv.Sort = ""
        End Sub
    End Class

End Namespace
