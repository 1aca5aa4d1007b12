' Stands in for Microsoft.Office.Interop.Excel (Excel automation): Application, Workbooks, Workbook,
' Sheets, Worksheet, Range and what the code calls of them, handing on to ClosedXML, so that an
' export writes a real .xlsx file and an import reads one. No Excel program runs.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
        xlShared = 2
        xlExclusive = 3
    End Enum

    Friend Module ExcelPaths
        ' Paths as the code writes them (backslashes) on a machine whose separator is "/".
        Function Native(path As Object) As String
            Dim p = CStr(path)
            If IO.Path.DirectorySeparatorChar <> "\"c Then p = p.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Return p
        End Function

        ' An OLE colour number or a Color, as ClosedXML takes it.
        Function ToXLColor(value As Object) As XLColor
            If TypeOf value Is Color Then Return XLColor.FromColor(DirectCast(value, Color))
            Return XLColor.FromColor(ColorTranslator.FromOle(Convert.ToInt32(value)))
        End Function
    End Module

    Partial Public Class Application
        Public Property SheetsInNewWorkbook As Integer = 1
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public Sub Quit()
            For Each b In Workbooks.ToList()
                b.Close()
            Next
        End Sub
    End Class

    Partial Public Class ApplicationClass
        Inherits Application
    End Class

    Partial Public Class Workbooks
        Inherits List(Of Workbook)
        Private ReadOnly mApp As Application

        Friend Sub New(app As Application)
            mApp = app
        End Sub

        ' A new book with Application.SheetsInNewWorkbook sheets (Sheet1, Sheet2, ...).
        Public Overloads Function Add(Optional Template As Object = Nothing) As Workbook
            Dim xl As New XLWorkbook()
            For i = 1 To Math.Max(1, mApp.SheetsInNewWorkbook)
                xl.AddWorksheet("Sheet" & i)
            Next
            Dim b As New Workbook(Me, xl)
            MyBase.Add(b)
            Return b
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim b As New Workbook(Me, New XLWorkbook(Native(Filename)))
            MyBase.Add(b)
            Return b
        End Function
    End Class

    Partial Public Class Workbook
        Private ReadOnly mBooks As Workbooks
        Friend ReadOnly Book As XLWorkbook
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(books As Workbooks, xl As XLWorkbook)
            mBooks = books
            Book = xl
            Worksheets = New Sheets(xl)
        End Sub

        ' Writes the book as .xlsx (no one else opens it here, so every access mode is exclusive).
        Public Sub SaveAs(Filename As Object, Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            Book.SaveAs(Native(Filename))
        End Sub

        ' Closes without saving (the code saves with SaveAs first).
        Public Sub Close()
            mBooks.Remove(Me)
        End Sub
    End Class

    ' The sheets of a book, by 1-based number or by name.
    Partial Public Class Sheets
        Private ReadOnly mBook As XLWorkbook

        Friend Sub New(book As XLWorkbook)
            mBook = book
        End Sub

        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return New Worksheet(mBook.Worksheet(CStr(index)))
                Return New Worksheet(mBook.Worksheet(Convert.ToInt32(index)))
            End Get
        End Property
    End Class

    Partial Public Class Tab
        Private ReadOnly mSheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            mSheet = sheet
        End Sub

        Public Property Color As Object
            Get
                Return mSheet.TabColor.Color
            End Get
            Set(value As Object)
                mSheet.TabColor = ToXLColor(value)
            End Set
        End Property
    End Class

    Partial Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(value As String)
                Sheet.Name = value
            End Set
        End Property

        Public ReadOnly Property Tab As Tab
            Get
                Return New Tab(Sheet)
            End Get
        End Property

        ' All cells: Cells(row, column).
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Sheet, RangeKind.Cells, Nothing)
            End Get
        End Property

        ' All columns: Columns(n).
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, RangeKind.Columns, Nothing)
            End Get
        End Property

        ' All rows: Rows(n); Rows.Count is the sheet's row count.
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, RangeKind.Rows, Nothing)
            End Get
        End Property
    End Class

    Friend Enum RangeKind
        Cells
        Columns
        Rows
        Area
        Column
        Row
    End Enum

    Partial Public Class Interior
        Private ReadOnly mRange As IXLRange

        Friend Sub New(range As IXLRange)
            mRange = range
        End Sub

        Public Property Color As Object
            Get
                Return mRange.Style.Fill.BackgroundColor.Color
            End Get
            Set(value As Object)
                mRange.Style.Fill.BackgroundColor = ToXLColor(value)
            End Set
        End Property
    End Class

    ' A cell, an area, a column, a row, or all cells/columns/rows of a sheet.
    Partial Public Class Range
        Private ReadOnly mSheet As IXLWorksheet
        Private ReadOnly mKind As RangeKind
        Private ReadOnly mRange As IXLRange
        Private ReadOnly mIndex As Integer

        Friend Sub New(sheet As IXLWorksheet, kind As RangeKind, range As IXLRange, Optional index As Integer = 0)
            mSheet = sheet
            mKind = kind
            mRange = range
            mIndex = index
        End Sub

        ' Cells(row, column), Columns(n), Rows(n); setting it sets the cell's value.
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Select Case mKind
                    Case RangeKind.Columns
                        Return New Range(mSheet, RangeKind.Column, mSheet.Column(Convert.ToInt32(RowIndex)).AsRange(), Convert.ToInt32(RowIndex))
                    Case RangeKind.Rows
                        Return New Range(mSheet, RangeKind.Row, mSheet.Row(Convert.ToInt32(RowIndex)).AsRange(), Convert.ToInt32(RowIndex))
                    Case Else
                        Return New Range(mSheet, RangeKind.Area, CellAt(RowIndex, ColumnIndex).AsRange())
                End Select
            End Get
            Set(value As Object)
                Dim cell = New Range(mSheet, RangeKind.Area, CellAt(RowIndex, ColumnIndex).AsRange())
                cell.Value = If(TypeOf value Is Range, DirectCast(value, Range).Value, value)
            End Set
        End Property

        Private Function CellAt(rowIndex As Object, columnIndex As Object) As IXLCell
            Dim top = If(mRange Is Nothing, 1, mRange.RangeAddress.FirstAddress.RowNumber)
            Dim left = If(mRange Is Nothing, 1, mRange.RangeAddress.FirstAddress.ColumnNumber)
            If columnIndex Is Nothing Then Return mSheet.Cell(top + Convert.ToInt32(rowIndex) - 1, left)
            Return mSheet.Cell(top + Convert.ToInt32(rowIndex) - 1, left + Convert.ToInt32(columnIndex) - 1)
        End Function

        ' The value of the first cell: Nothing when empty, else Double, String, Boolean or Date.
        Public Property Value As Object
            Get
                Dim v = mRange.FirstCell().Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(value As Object)
                For Each c In mRange.Cells()
                    If value Is Nothing OrElse IsDBNull(value) Then
                        c.Value = Blank.Value
                    ElseIf TypeOf value Is String Then
                        c.Value = CStr(value)
                    ElseIf TypeOf value Is Boolean Then
                        c.Value = CBool(value)
                    ElseIf TypeOf value Is Date Then
                        c.Value = CDate(value)
                    ElseIf TypeOf value Is TimeSpan Then
                        c.Value = DirectCast(value, TimeSpan)
                    ElseIf IsNumeric(value) AndAlso Not TypeOf value Is Char Then
                        c.Value = Convert.ToDouble(value)
                    Else
                        c.Value = Convert.ToString(value)
                    End If
                Next
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                ' On a whole-sheet Range (Cells, Columns or Rows) the fill goes only to the
                ' sheet's used range, whereas Excel colours every cell of the sheet.
                Return New Interior(If(mRange, mSheet.RangeUsed()))
            End Get
        End Property

        Public Property ColumnWidth As Object
            Get
                Return mSheet.Column(If(mIndex > 0, mIndex, mRange.RangeAddress.FirstAddress.ColumnNumber)).Width
            End Get
            Set(value As Object)
                ' A single Rows(n) range is neither a Column nor has a null range, so it goes to
                ' the loop and sets the width of each column in that row's range.
                If mKind = RangeKind.Column Then
                    mSheet.Column(mIndex).Width = Convert.ToDouble(value)
                Else
                    For Each col In mRange.Columns()
                        mSheet.Column(col.ColumnNumber()).Width = Convert.ToDouble(value)
                    Next
                End If
            End Set
        End Property

        ' As in Excel: all rows/columns of the sheet, else the cells of the range.
        Public ReadOnly Property Count As Integer
            Get
                Select Case mKind
                    Case RangeKind.Rows : Return XLHelper.MaxRowNumber
                    Case RangeKind.Columns : Return XLHelper.MaxColumnNumber
                    ' This stub returns Integer.MaxValue for all cells, whereas Excel's Count
                    ' overflows on a whole sheet and only CountLarge gives the number.
                    Case RangeKind.Cells : Return Integer.MaxValue
                    Case Else : Return mRange.Cells().Count()
                End Select
            End Get
        End Property
    End Class

End Namespace
