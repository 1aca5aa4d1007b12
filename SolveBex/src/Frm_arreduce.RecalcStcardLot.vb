' Subtracts each lot line of the current document from its stock lot remainder inside the caller's
' transaction, and mirrors the document header into the lookup grid. RecalcStcardLot loads the
' document's Arreducelotno rows, then for each one reads Stcard.Lotremain, subtracts Lotquan and
' writes the result back with a status flag. It builds placeholders through SqlParamName, so the
' shared myCmd and myConn must match myDatabasetype. The grid routines add, edit or remove the row
' whose Docno equals TxtDocno, and they do nothing when myFormSize is "ORG".
Imports System.Data.SqlClient
Imports Stimulsoft.Report
Imports System.Data
Imports System.Management
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ' Named apart from Frm_arreduce.AddData's SqlParam(Value As Object), which a String argument would otherwise miss.
    Private Function SqlParamName(ByVal name As String) As String
        ' Type 0 is the OleDb provider, which takes positional "?" markers, so values bind in the
        ' order they are added; "Stcode=? And Inseries=?" needs the Stcode parameter added before
        ' Lotno.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & name
    End Function

    ''' <summary>
    ''' myTr is given to every command, so the lot read and all Stcard updates run in one
    ''' transaction that the caller opens and commits.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)
        '===========Update Lot
        Dim mySql As String = ""

        Dim myDs As DataSet
        Dim i As Integer
        Dim myDoubleram As Decimal


        mySql = "Select * From Arreducelotno "
        mySql = mySql & "Where Docno=" & SqlParamName("Docno") & " "

        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn, myTr) 'Add Transaction too
            Case 1
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mySql, myConn, myTr) 'Add Transaction too
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mySql, myConn, myTr) 'Add Transaction too
        End Select
        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
        myDs = New DataSet
        myAdapter.Fill(myDs, "Arreducelotno")

        ' Each lot line gets one read of Stcard followed by one update, matched on Stcode and
        ' Inseries = Lotno.
        For i = 0 To myDs.Tables("Arreducelotno").Rows.Count - 1

            ' Reset on each line, so a missing Stcard row or a null Lotremain counts as 0 instead
            ' of carrying over the previous line's value.
            myDoubleram = 0
            mySql = "Select Lotremain From Stcard  "
            mySql = mySql & "  Where Stcode =" & SqlParamName("Stcode") & " "
            mySql = mySql & " And Inseries =" & SqlParamName("Lotno") & " "
            With myCmd
                .CommandType = CommandType.Text : .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", myDs.Tables("Arreducelotno").Rows(i).Item("Stcode"))
                .Parameters.AddWithValue("@Lotno", myDs.Tables("Arreducelotno").Rows(i).Item("Lotno"))
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching Stcard row is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Lotremain")) = True Then
                    myDoubleram = mySqldr.Item("Lotremain")
                End If
            End If
            ' The reader is closed before the same command and connection run the update.
            mySqldr.Close()
            ' An exact zero marks the lot used up with 'N', and any other result, including a
            ' negative one, gets 'Y'; for example, Lotremain 10 less Lotquan 10 gives 0 and 'N',
            ' while 10 less 4 gives 6 and 'Y'.
            If myDoubleram - myDs.Tables("Arreducelotno").Rows(i).Item("Lotquan") = 0 Then
                ' The new remainder goes into the SQL text formatted with the invariant culture,
                ' so it is written with a '.' decimal point, such as 6.5, whatever the machine's
                ' locale.
                mySql = "Update Stcard Set Lotremain=" & CDec(myDoubleram - myDs.Tables("Arreducelotno").Rows(i).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                mySql = mySql & "SNstatus='N' "
                mySql = mySql & " Where Stcode =" & SqlParamName("Stcode") & " "
                mySql = mySql & " And Inseries =" & SqlParamName("Lotno") & " "
                With myCmd
                    .CommandType = CommandType.Text : .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", myDs.Tables("Arreducelotno").Rows(i).Item("Stcode"))
                    .Parameters.AddWithValue("@Lotno", myDs.Tables("Arreducelotno").Rows(i).Item("Lotno"))
                    .ExecuteNonQuery()
                End With
            Else
                mySql = "Update Stcard Set Lotremain=" & CDec(myDoubleram - myDs.Tables("Arreducelotno").Rows(i).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                mySql = mySql & "SNstatus='Y' "
                mySql = mySql & "  Where Stcode =" & SqlParamName("Stcode") & " "
                mySql = mySql & " And Inseries =" & SqlParamName("Lotno") & " "
                With myCmd
                    .CommandType = CommandType.Text : .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", myDs.Tables("Arreducelotno").Rows(i).Item("Stcode"))
                    .Parameters.AddWithValue("@Lotno", myDs.Tables("Arreducelotno").Rows(i).Item("Lotno"))
                    .ExecuteNonQuery()
                End With
            End If
            ' Clears the shared command's parameters so they don't carry over to the next line or
            ' to later users of myCmd.
            myCmd.Parameters.Clear()
        Next


    End Sub

    ''' <summary>
    ''' Appends a grid row holding the header's Days, Docno, Arname and Newall, so the new document
    ''' shows without reloading the grid.
    ''' </summary>
    Private Sub AdditemFHD()

        If myModule.myFormSize = "ORG" Then Return

        Me.GridViewSeekarreduce.AddNewRow()
        Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Days"), TxtDays.Text)
        Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Docno"), Me.TxtDocno.Text)
        Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Arname"), TxtArname.Text)

        Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Newall"), TxtNewall.Value)

        ' The second AddNewRow moves focus off the filled row, and the blank row it creates is
        ' deleted at once.
        Me.GridViewSeekarreduce.AddNewRow()
        Me.GridViewSeekarreduce.DeleteRow(Me.GridViewSeekarreduce.FocusedRowHandle)

    End Sub
    Private Sub EdititemFHD()
        Dim i As Integer
        If myModule.myFormSize = "ORG" Then Return
        ' Every row whose Docno matches gets the header values, not just the first.
        For i = 0 To Me.GridViewSeekarreduce.RowCount - 1
            If Me.GridViewSeekarreduce.GetRowCellValue(i, GridViewSeekarreduce.Columns("Docno")) = Me.TxtDocno.Text Then

                Me.GridViewSeekarreduce.SetRowCellValue(i, GridViewSeekarreduce.Columns("Days"), TxtDays.Text)
                Me.GridViewSeekarreduce.SetRowCellValue(i, GridViewSeekarreduce.Columns("Arname"), TxtArname.Text)
                Me.GridViewSeekarreduce.SetRowCellValue(i, GridViewSeekarreduce.Columns("Newall"), TxtNewall.Value)
            End If
        Next
        ' A row is added only when the grid is empty; a grid that has rows but none matching is
        ' left unchanged.
        If Me.GridViewSeekarreduce.RowCount = 0 Then
            Me.GridViewSeekarreduce.AddNewRow()
            Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Days"), TxtDays.Text)
            Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Docno"), Me.TxtDocno.Text)
            Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Arname"), TxtArname.Text)
            Me.GridViewSeekarreduce.SetFocusedRowCellValue(GridViewSeekarreduce.Columns("Newall"), TxtNewall.Value)
            Me.GridViewSeekarreduce.AddNewRow()
            Me.GridViewSeekarreduce.DeleteRow(Me.GridViewSeekarreduce.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If myModule.myFormSize = "ORG" Then Return
        For i = 0 To Me.GridViewSeekarreduce.RowCount - 1
            ' Only the first matching row is removed, and the Return also stops the loop before
            ' deleting shifts the row indexes.
            If Me.GridViewSeekarreduce.GetRowCellValue(i, GridViewSeekarreduce.Columns("Docno")) = Me.TxtDocno.Text Then
                Me.GridViewSeekarreduce.DeleteRow(i)
                Return
            End If
        Next
    End Sub


    ''' <summary>
    ''' The Delete toolbar button passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

End Class
