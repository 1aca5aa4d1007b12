' Checks serial numbers against the Stcard table and saves the form's document data. FuncChkSN
' picks an OLE DB, SQL Server or MySQL connection and command from myDatabasetype, runs a
' parameterised lookup, and returns "Y" when a matching row exists. The save button calls
' SaveData, which first renumbers the grid lines with SortItem so the serial rows in mySN and the
' lot rows in Setlotno stay tied to their lines. It then adds or edits the record depending on the
' form mode.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "Y" or "N". On any error it shows a warning, closes the connection and exits without
    ''' setting a return value.
    ''' </summary>
    Public Function FuncChkSN(ByVal mSN As String)
        Select Case myDatabasetype
            Case 0      'OLE
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1      'SQLServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2      'Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySet As DataSet
        Dim mySNcanuse As String = ""
        Dim mstrSN As String
        mstrSN = "N"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OLE DB binds "?" placeholders by position, while the other providers bind @p0–@p3 by
            ' name. The parameters are added in placeholder order, so both styles match.
            mySNcanuse = "Select * From  Stcard  Where Stcode=" & If(myDatabasetype = 0, "?", "@p0") & " And Inseries =" & If(myDatabasetype = 0, "?", "@p1") & " And SNstatus ='Y' "
            mySNcanuse = mySNcanuse & " And Refdoc =" & If(myDatabasetype = 0, "?", "@p2") & " And Srcdoc =" & If(myDatabasetype = 0, "?", "@p3") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySNcanuse
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Order follows the placeholders: set code, serial, document number, and this
                ' form's name as the source document.
                Dim mValues() As String = {TxtSetcode.Text, mSN, TxtDocno.Text, Me.Name}
                For i As Integer = 0 To 3
                    Dim prm As Object = .CreateParameter()
                    prm.ParameterName = "@p" & i
                    prm.Value = mValues(i)
                    .Parameters.Add(prm)
                Next
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows reports whether the query returned any row at all, whatever Read returned.
            If mySqldr.HasRows = True Then
                mstrSN = "Y"
            Else
                mstrSN = "N"
            End If
            mySqldr.Close()
            myConn.Close()
            FuncChkSN = mstrSN

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Function
        End Try
    End Function

    Sub SortItem()
        ' sort อันดับของ item ใหม่
        ' หา ditem ที่ตรงกับ item ใน grid แล้วเปลี่ยนข้อมูลให้ตรงกัน
        Dim srowitem As Integer
        ' Holds each line's old Item number, read before it is overwritten, so its child rows can
        ' be found.
        Dim mCurrenitem As Integer = 0
        ' Rows already renumbered are skipped later. Example: grid items 3,1 become 1,2. Serial
        ' rows of old item 3 become 1; then, when old item 1 becomes 2, those rows, now 1, must
        ' not move again.
        Dim mMoved As New System.Collections.Generic.List(Of DataRow)
        srowitem = 0
        For srowitem = 0 To GridView.RowCount - 1
            mCurrenitem = GridView.GetRowCellValue(srowitem, GridView.Columns("Item"))
            GridView.SetRowCellValue(srowitem, GridView.Columns("Item"), srowitem + 1)
            If GridView.GetRowCellValue(srowitem, GridView.Columns("SNtype")) = "Y" Then
                If myDataset.Tables("mySN").Rows.Count > 0 Then
                    For Y = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(Y).Item("Item") = mCurrenitem AndAlso Not mMoved.Contains(myDataset.Tables("mySN").Rows(Y)) Then
                            myDataset.Tables("mySN").Rows(Y).Item("Item") = srowitem + 1
                            mMoved.Add(myDataset.Tables("mySN").Rows(Y))
                        End If
                    Next
                End If
            ElseIf GridView.GetRowCellValue(srowitem, GridView.Columns("SNtype")) = "F" Then
                If myDsStLot.Tables("Setlotno").Rows.Count > 0 Then
                    For X As Integer = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                        If myDsStLot.Tables("Setlotno").Rows(X).Item("Item") = mCurrenitem AndAlso Not mMoved.Contains(myDsStLot.Tables("Setlotno").Rows(X)) Then
                            myDsStLot.Tables("Setlotno").Rows(X).Item("Item") = srowitem + 1
                            mMoved.Add(myDsStLot.Tables("Setlotno").Rows(X))
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Saving is blocked only when the user has neither add nor edit rights.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' Renumbering runs before saving, so lines are stored as 1..n in grid order.
        SortItem()
        ' The mode comes from the form caption; "A" means a new document.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
End Class
