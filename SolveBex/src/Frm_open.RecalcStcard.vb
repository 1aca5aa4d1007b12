' Brings stock card records into line with an opening document and keeps a search grid's summary
' row matching the form. The two recalc routines run inside a caller's transaction and share the
' connection, command and reader fields. The serial routine marks each serial listed for the
' document as in stock. The lot routine adds each listed lot quantity to its stored remainder. The
' grid routines add, update or remove the row whose Docno equals the document number box, and do
' nothing when myFormSize is "ORG".
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Base
Imports Stimulsoft.Base.Context
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors


Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

#Region "Recalc"
    ''' <summary>
    ''' Takes the caller's transaction so every read and update joins it. The shared reader is
    ''' closed after each query because the same connection then runs the next command.
    ''' </summary>
    Private Sub RecalcStcardSN(ByVal myTr As Object)

        Dim myS As String = ""
        Dim myCount As Integer = 0
        Dim myA As Integer = 0
        Dim myStcode() As String
        Dim mySNtype() As String
        Dim mySN() As String
        Dim myStcarditem() As String

        ' The count only sizes the buffers below. A Count query returns one row even when nothing
        ' matches, which then gives 0.
        myS = "Select Count(Stcode) As CountSt From View_openSN "
        myS = myS & " Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' "
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = myS
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr.Item("CountSt")) = False Then
                myA = mySqldr.Item("CountSt")
            End If
        End If
        mySqldr.Close()
        ' ReDim takes an upper bound, so a count of 3 gives slots 0 to 3, one more than the count.
        ReDim myStcode(myA)
        ReDim mySNtype(myA)
        ReDim mySN(myA)
        ReDim myStcarditem(myA)
        myS = "Select * From View_openSN "
        myS = myS & " Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' And SNtype='Y' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = myS
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With
        ' Rows are buffered into arrays, and the reader is closed before any update runs, because
        ' the update commands reuse the connection that the open reader is holding.
        While mySqldr.Read = True
            myStcode(myCount) = mySqldr.Item("Stcode")
            mySNtype(myCount) = mySqldr.Item("SNtype")
            mySN(myCount) = mySqldr.Item("SN")
            myStcarditem(myCount) = mySqldr.Item("Stcarditem")
            myCount = myCount + 1
        End While

        mySqldr.Close()
        For i = 0 To myCount - 1
            If mySNtype(i) = "Y" Then
                ' A serial row matches Stcard on code, serial (held in Inseries) and item
                ' together. Stcarditem goes into the SQL unquoted, so it is compared as a number.
                myS = "Update Stcard Set SNstatus='Y' Where Stcode='" & Replace(myStcode(i), "'", "''") & "' "
                myS = myS & "And Inseries='" & Replace(mySN(i), "'", "''") & "' And "
                myS = myS & "Stcarditem=" & myStcarditem(i) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myS
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each lot line of the document, reads the current Lotremain of the matching Stcard row.
    ''' It writes back that value plus the line's Lotquan, with SNstatus set from whether the result
    ''' is zero.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)


        Dim myS As String = ""
        Dim myCount As Integer = 0
        Dim myA As Integer = 0
        Dim myLotremain As Decimal

        myS = "Select * From Openlotno "
        myS = myS & "Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' "
        ' Picks the adapter and command types that match the provider behind myConn: 0 for OLE DB,
        ' 1 for SQL Server, 2 for MySQL.
        Select Case myDatabasetype
            Case Is = 0
                myAdapter = New OleDbDataAdapter
                With myAdapter
                    .SelectCommand = New OleDbCommand(myS, myConn, myTr)
                End With
            Case Is = 1
                myAdapter = New SqlClient.SqlDataAdapter
                With myAdapter
                    .SelectCommand = New SqlClient.SqlCommand(myS, myConn, myTr)
                End With
            Case Is = 2
                myAdapter = New MySqlDataAdapter
                With myAdapter
                    .SelectCommand = New MySqlCommand(myS, myConn, myTr)
                End With
        End Select

        ' Filling a DataSet loads every lot line up front, so the per-line reader and updates
        ' below don't clash with an open result set.
        Dim ds As New DataSet
        With myAdapter
            .Fill(ds, "Openlotno")
        End With
        For i As Integer = 0 To ds.Tables("Openlotno").Rows.Count - 1
            ' A missing Stcard row and a null Lotremain both count as 0. With no matching row, the
            ' update below then changes nothing.
            myLotremain = 0
            myS = "Select Lotremain From Stcard  "
            myS = myS & "  Where Stcode ='" & Replace(ds.Tables("Openlotno").Rows(i)("Stcode").ToString, "'", "''") & "' "
            myS = myS & " And Inseries ='" & Replace(ds.Tables("Openlotno").Rows(i)("Lotno").ToString, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myS
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                    myLotremain = mySqldr.Item("Lotremain")
                End If
            End If
            mySqldr.Close()
            ' SNstatus becomes 'N' only when the new remainder is zero. For
            ' example, a remainder of -5 and a quantity of 5 write Lotremain 0 with 'N'. A
            ' remainder of 3 and a quantity of 5 write 8 with 'Y'.
            If myLotremain + ds.Tables("Openlotno").Rows(i)("Lotquan") = 0 Then
                ' Invariant culture keeps a decimal point in the SQL text, so 2.5 is written as
                ' 2.5 whatever the machine's regional format.
                myS = "Update Stcard Set Lotremain=" & CDec(myLotremain + ds.Tables("Openlotno").Rows(i)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                myS = myS & "SNstatus='N' "
                myS = myS & " Where Stcode ='" & Replace(ds.Tables("Openlotno").Rows(i)("Stcode").ToString, "'", "''") & "' "
                myS = myS & " And Inseries ='" & Replace(ds.Tables("Openlotno").Rows(i)("Lotno").ToString, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myS
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Else
                myS = "Update Stcard Set Lotremain=" & CDec(myLotremain + ds.Tables("Openlotno").Rows(i)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                myS = myS & "SNstatus='Y' "
                myS = myS & "  Where Stcode ='" & Replace(ds.Tables("Openlotno").Rows(i)("Stcode").ToString, "'", "''") & "' "
                myS = myS & " And Inseries ='" & Replace(ds.Tables("Openlotno").Rows(i)("Lotno").ToString, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myS
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next
    End Sub
#End Region


#Region "AdditemFHD"
    ''' <summary>
    ''' Appends a grid row carrying the form's days, document number, person name and total.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekopen.AddNewRow()
        GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Days"), TxtDays.Text)
        GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Docno"), TxtDocno.Text)
        GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Personname"), TxtPersonname.Text)
        GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Totalall"), TxtTotalamount.Value)
        ' The second AddNewRow moves focus off the filled row. DeleteRow then removes the blank
        ' row it opened, so only the filled row stays.
        GridViewSeekopen.AddNewRow()
        GridViewSeekopen.DeleteRow(GridViewSeekopen.FocusedRowHandle)
    End Sub
#End Region

#Region "EdititemFHD"
    ''' <summary>
    ''' Updates every grid row whose Docno equals the form's document number. A row is added only
    ''' when the grid is empty, so a grid that has rows but no match gets no new row.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then Exit Sub

        For i = 0 To GridViewSeekopen.RowCount - 1
            If GridViewSeekopen.GetRowCellValue(i, GridViewSeekopen.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekopen.SetRowCellValue(i, GridViewSeekopen.Columns("Days"), TxtDays.Text)
                GridViewSeekopen.SetRowCellValue(i, GridViewSeekopen.Columns("Personname"), TxtPersonname.Text)
                GridViewSeekopen.SetRowCellValue(i, GridViewSeekopen.Columns("Totalall"), TxtTotalamount.Value)
            End If
        Next i
        ' Uses the same add-then-drop-blank sequence as AdditemFHD, so an empty grid ends with
        ' exactly the one filled row.
        If GridViewSeekopen.RowCount = 0 Then
            GridViewSeekopen.AddNewRow()
            GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Days"), TxtDays.Text)
            GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Docno"), TxtDocno.Text)
            GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Personname"), TxtPersonname.Text)
            GridViewSeekopen.SetFocusedRowCellValue(GridViewSeekopen.Columns("Totalall"), TxtTotalamount.Value)
            GridViewSeekopen.AddNewRow()
            GridViewSeekopen.DeleteRow(GridViewSeekopen.FocusedRowHandle)
        End If
    End Sub
#End Region

#Region "DeleteitemFHD"
    ''' <summary>
    ''' Deletes only the first row whose Docno matches the form's document number.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then Exit Sub
        For i = 0 To GridViewSeekopen.RowCount - 1
            If GridViewSeekopen.GetRowCellValue(i, GridViewSeekopen.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekopen.DeleteRow(i)
                ' Leaving right after the delete stops the loop from running on with indices that
                ' no longer line up once the row count has shrunk by one.
                Exit Sub
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The toolbar delete button passes straight to DeleteData and does nothing else here.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
End Class
