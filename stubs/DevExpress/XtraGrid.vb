' Stand-in for DevExpress XtraGrid: GridControl, GridView (BaseView, ColumnView), GridColumn,
' GridColumnCollection, summary items, event args, appearance/option objects and the enums the
' designers set. GridControl is a Control that hosts a System.Windows.Forms.DataGridView bound to the
' same DataView as its MainView; the GridView works over that DataView (row handle = index in the view),
' so code and user see and edit the same rows. A cell edited on screen reaches the DataTable and raises
' CellValueChanged; ButtonEdit cells raise ButtonClick (button area at the cell's right, or F4),
' ComboBox cells offer their Items, CheckEdit cells are check boxes.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum
End Namespace

Namespace DevExpress.XtraGrid

    Public Enum ColumnFilterMode
        Value = 0
        DisplayText = 1
    End Enum

    Public Enum ColumnSortMode
        [Default] = 0
        Value = 1
        DisplayText = 2
        Custom = 3
    End Enum

    Public Enum ColumnGroupInterval
        [Default] = 0
        Value = 1
        [Date] = 2
        DateMonth = 3
        DateYear = 4
        DateRange = 5
        Alphabetical = 6
        DisplayText = 7
    End Enum

    Partial Public Class ViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(ByVal views As BaseView())
            For Each v As BaseView In views
                Add(v)
            Next
        End Sub
    End Class

    Partial Public Class ControlNavigator
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Public Property ButtonStyle As XtraEditors.Controls.BorderStyles = XtraEditors.Controls.BorderStyles.Default
        Public Property TextLocation As XtraEditors.NavigatorButtonsTextLocation = XtraEditors.NavigatorButtonsTextLocation.Center
        Public Property ToolTipIconType As ToolTipIconType = ToolTipIconType.None
        Public Property TextStringFormat As String = ""
    End Class

    ' The grid control: shows its MainView's rows in a hosted DataGridView.
    Partial Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Friend ReadOnly Grid As DataGridView
        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mMainView As BaseView

        Public ReadOnly Property ViewCollection As New ViewCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public Property UseEmbeddedNavigator As Boolean
        Public Property AllowRestoreSelectionAndFocusedRow As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowOnlyPredefinedDetails As Boolean

        Public Sub New()
            Grid = New DataGridView()
            Grid.Dock = DockStyle.Fill
            Grid.AutoGenerateColumns = False
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.MultiSelect = False
            Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
            Grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Grid.BackgroundColor = SystemColors.Window
            Grid.RowHeadersWidth = 24
            Controls.Add(Grid)
            AddHandler Grid.Click, Sub(s, e) OnClick(e)
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Grid.KeyDown, Sub(s, e)
                                         OnKeyDown(e)
                                         ' Enter stays on the row (the code's KeyDown handlers act on the focused row)
                                         If e.KeyCode = Keys.Enter AndAlso Not Grid.IsCurrentCellInEditMode Then e.Handled = True
                                     End Sub
            ' Mono hands the focus of a closing cell editor to the form's first control, whose Leave then runs
            ' (a form reloading its record there rebuilds the grid under the moving cell): it stays on the grid.
            AddHandler Grid.ControlRemoved, Sub(s, e)
                                                If Grid.GetContainerControl()?.ActiveControl Is e.Control Then Grid.Focus()
                                            End Sub
            AddHandler Grid.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Grid.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Grid.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler Grid.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(ByVal value As String)
                mDataMember = If(value, "")
                If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return mMainView
            End Get
            Set(ByVal value As BaseView)
                If mMainView IsNot Nothing Then mMainView.Detach()
                mMainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.Attach(Me)
                End If
            End Set
        End Property

        ''' <summary>
        ''' In this stub FocusedView is always the MainView; in DevExpress it is whichever view
        ''' holds focus, which can be a detail view opened from a master row.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return mMainView
            End Get
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return mMainView
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
        End Sub

        Public Sub RefreshDataSource()
            If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
        End Sub

        ''' <summary>
        ''' BeginUpdate and EndUpdate are empty in this stub, so a batch of changes between them
        ''' still refreshes the view at each step; in DevExpress the pair suspends the grid's
        ''' repainting until the matching EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
        End Sub

        ' The DataView the grid shows (DataTable, DataView, DataSet + DataMember, or a BindingSource over one).
        Friend Function ResolveDataView() As DataView
            Dim src As Object = mDataSource
            If TypeOf src Is BindingSource Then
                Dim bs As BindingSource = src
                If TypeOf bs.List Is DataView Then Return bs.List
                src = bs.DataSource
            End If
            If TypeOf src Is DataView Then Return src
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable).DefaultView
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = src
                If mDataMember <> "" AndAlso ds.Tables.Contains(mDataMember) Then Return ds.Tables(mDataMember).DefaultView
                If ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
            End If
            ' Other data sources give Nothing here. This covers a List(Of T), a plain IList, or a
            ' BindingSource whose list and DataSource resolve to none of the types above.
            ' DevExpress's GridControl binds any IList, IListSource or IBindingList.
            Return Nothing
        End Function
    End Class

    ' A summary (Sum, Count, ...) over a column; SummaryValue is worked out from the view's rows.
    Partial Public Class GridSummaryItem
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Friend OwnerColumn As GridColumn

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = If(fieldName, "")
            Me.DisplayFormat = If(displayFormat, "")
        End Sub

        Public ReadOnly Property SummaryValue As Object
            Get
                Dim col As GridColumn = OwnerColumn
                If col Is Nothing OrElse col.View Is Nothing Then Return Nothing
                Dim field As String = If(FieldName <> "", FieldName, col.FieldName)
                Return col.View.CalcSummary(SummaryType, field)
            End Get
        End Property

        Public ReadOnly Property SummaryText As String
            Get
                Dim v As Object = SummaryValue
                If v Is Nothing Then Return ""
                If DisplayFormat <> "" Then
                    If DisplayFormat.Contains("{") Then Return String.Format(DisplayFormat, v)
                    If TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(DisplayFormat, Nothing)
                End If
                Return Convert.ToString(v)
            End Get
        End Property

        Public Function GetDisplayText(ByVal value As Object, ByVal forceFormat As Boolean) As String
            If value Is Nothing Then Return ""
            If DisplayFormat <> "" AndAlso TypeOf value Is IFormattable AndAlso Not DisplayFormat.Contains("{") Then Return DirectCast(value, IFormattable).ToString(DisplayFormat, Nothing)
            If DisplayFormat.Contains("{") Then Return String.Format(DisplayFormat, value)
            Return Convert.ToString(value)
        End Function
    End Class

    Partial Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType)
            Me.SummaryType = summaryType
        End Sub
        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String, ByVal tag As Object)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.Tag = tag
        End Sub
    End Class

    Partial Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)
        Friend OwnerColumn As GridColumn
        Public Sub AddRange(ByVal items As GridSummaryItem())
            For Each i As GridSummaryItem In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridSummaryItem)
            item.OwnerColumn = OwnerColumn
            MyBase.InsertItem(index, item)
        End Sub
        Public Overloads Function Add(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String) As GridColumnSummaryItem
            Dim i As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(i)
            Return i
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum FilterPopupMode
        [Default] = 0
        List = 1
        CheckedList = 2
        DateSmart = 3
        [Date] = 4
        DateAlt = 5
    End Enum

    Public Enum AutoFilterCondition
        [Default] = 0
        [Like] = 1
        Equals = 2
        Contains = 3
    End Enum

    Partial Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property [ReadOnly] As Boolean
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Partial Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AutoFilterCondition As AutoFilterCondition = AutoFilterCondition.Default
        Public Property FilterPopupMode As FilterPopupMode = FilterPopupMode.Default
        Public Property ImmediateUpdateAutoFilter As Boolean = True
        Public Property ImmediateUpdatePopupDateFilterOnCheck As DefaultBoolean = DefaultBoolean.Default
        Public Property ImmediateUpdatePopupDateFilterOnDateChange As DefaultBoolean = DefaultBoolean.Default
    End Class

    ' A column of a grid view: FieldName (the DataTable column), Caption, Visible/VisibleIndex, Width,
    ' ColumnEdit (repository item), DisplayFormat, Summary.
    Partial Public Class GridColumn
        Inherits Component

        Private mName As String = ""
        Private mFieldName As String = ""
        Private mCaption As String = ""
        Private mVisible As Boolean = False
        Private mVisibleIndex As Integer = -1
        Private mWidth As Integer = 75
        Private mColumnEdit As RepositoryItem
        Friend View As ColumnView
        Private ReadOnly mSummary As New DevExpress.XtraGrid.GridColumnSummaryItemCollection

        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public Property FilterMode As DevExpress.XtraGrid.ColumnFilterMode = DevExpress.XtraGrid.ColumnFilterMode.Value
        Public Property Fixed As FixedStyle = FixedStyle.None
        Public Property GroupInterval As DevExpress.XtraGrid.ColumnGroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Default
        Public Property ImageAlignment As StringAlignment = StringAlignment.Near
        Public Property ShowButtonMode As ShowButtonModeEnum = ShowButtonModeEnum.Default
        Public Property SortMode As DevExpress.XtraGrid.ColumnSortMode = DevExpress.XtraGrid.ColumnSortMode.Default
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.None
        Public Property UnboundType As DevExpress.Data.UnboundColumnType = DevExpress.Data.UnboundColumnType.Bound
        Public Property UnboundExpression As String = ""
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property GroupIndex As Integer = -1
        Public Property MinWidth As Integer = 20

        Public Sub New()
            mSummary.OwnerColumn = Me
        End Sub

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = If(value, "")
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return mFieldName
            End Get
            Set(ByVal value As String)
                mFieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "")
                Changed()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(mCaption <> "", mCaption, mFieldName)
        End Function

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                If value = mVisible Then Return
                mVisible = value
                If value AndAlso mVisibleIndex < 0 Then
                    mVisibleIndex = If(View Is Nothing, 0, View.NextVisibleIndex())
                ElseIf Not value Then
                    mVisibleIndex = -1
                End If
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(ByVal value As Integer)
                mVisibleIndex = value
                mVisible = (value >= 0)
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                Changed()
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return mColumnEdit
            End Get
            Set(ByVal value As RepositoryItem)
                mColumnEdit = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Summary As DevExpress.XtraGrid.GridColumnSummaryItemCollection
            Get
                Return mSummary
            End Get
        End Property

        ' The column's first summary (made on first use, as the grid does).
        Public ReadOnly Property SummaryItem As DevExpress.XtraGrid.GridColumnSummaryItem
            Get
                If mSummary.Count = 0 Then mSummary.Add(New DevExpress.XtraGrid.GridColumnSummaryItem())
                Return TryCast(mSummary(0), DevExpress.XtraGrid.GridColumnSummaryItem)
            End Get
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                If View Is Nothing Then Return -1
                Return View.Columns.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property ColumnHandle As Integer
            Get
                Return AbsoluteIndex
            End Get
        End Property

        Public ReadOnly Property ColumnType As Type
            Get
                Dim dv As DataView = If(View Is Nothing, Nothing, View.DataView)
                If dv IsNot Nothing AndAlso dv.Table.Columns.Contains(mFieldName) Then Return dv.Table.Columns(mFieldName).DataType
                Return GetType(Object)
            End Get
        End Property

        ''' <summary>
        ''' In this stub a column's BestFit calls the view's BestFitColumns, so every column of the
        ''' view is refitted; in DevExpress, GridColumn.BestFit resizes only this column to its
        ''' content.
        ''' </summary>
        Public Sub BestFit()
            If View IsNot Nothing Then View.BestFitColumns()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    ' Columns of a view; the String indexer finds by FieldName.
    Partial Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Friend View As ColumnView

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub

        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn
            Add(c)
            Return c
        End Function

        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c As New GridColumn
            c.FieldName = fieldName
            c.Name = "col" & fieldName
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String, Optional ByVal caption As String = Nothing) As GridColumn
            Dim c As GridColumn = AddField(fieldName)
            If caption IsNot Nothing Then c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = View
            MyBase.InsertItem(index, item)
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(ByVal columnName As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.Name, columnName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function
    End Class

End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum
End Namespace
