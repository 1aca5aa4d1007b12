' Saves changes to an existing promotion from this form back to the database. EditData checks edit
' permission and the promotion code, then asks for confirmation. It opens a connection for the
' configured provider and runs every step in one transaction: it confirms the Promotionhead row
' exists and updates it from the form fields. It then replaces the Profreehead and Profreedetail
' rows by deleting them and inserting one row per non-blank grid row. SqlText and SqlNumber turn
' each value into literal text for the SQL strings, and all steps reuse the form's shared
' connection, command, reader and transaction fields.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form


#Region "Edit Data"
    ''' <summary>
    ''' Returns without touching the database when mCanedit is "N", when the code box is blank or
    ''' only whitespace, or when the user answers No; these exits come before the Try, so the
    ''' caption is not reset.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL; any other
        ' value leaves the previously assigned connection and command objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select


        Dim strSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every later command is attached to this ReadCommitted transaction, so the header
            ' update, the deletes and the inserts commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            strSql = "Select * From  Promotionhead Where Promotioncode='" & SqlText(TxtPromotioncode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' The reader must be closed before the same connection can run another command; the
            ' not-found path closes it and leaves, and the Finally block still runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            'Update Promotionhead
            strSql = "Update Promotionhead Set "
            strSql &= "Promotiondes='" & SqlText(Me.TxtPromotiondes.Text) & "',"
            ' SelectedIndex 0 writes 'Y'; any other index, including -1 when nothing is selected,
            ' writes 'N'.
            If ComboPromotionexp.SelectedIndex = 0 Then
                strSql &= "Promotionexp='Y',"
            Else
                strSql &= "Promotionexp='N',"
            End If
            If ComboProformember.SelectedIndex = 0 Then
                strSql &= "Proformember='Y',"
            Else
                strSql &= "Proformember='N',"
            End If
            strSql &= "Probeginday='" & CheckDate(TxtProbeginday.DateTime) & "',"
            strSql &= "Proendday='" & CheckDate(TxtProendday.DateTime) & "',"
            strSql &= "Procondition1='" & SqlText(Me.TxtProcondition1.Text) & "',"
            strSql &= "Procondition2='" & SqlText(Me.TxtProcondition2.Text) & "',"
            strSql &= "Procondition3='" & SqlText(Me.TxtProcondition3.Text) & "',"
            ' Index 1 writes 'F2'; an index outside 0 to 2 adds no Protype clause, so the stored
            ' type stays as it was.
            If ComboProtype.SelectedIndex = 0 Then
                strSql &= "Protype='F1',"
            ElseIf ComboProtype.SelectedIndex = 1 Then
                strSql &= "Protype='F2',"
            ElseIf ComboProtype.SelectedIndex = 2 Then
                strSql &= "Protype='F3',"
            End If
            strSql &= "Comments='" & SqlText(Me.TxtComments.Text) & "' "
            strSql &= "Where Promotioncode='" & SqlText(Me.TxtPromotioncode.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete Profreehead
            strSql = "Delete From Profreehead "
            strSql &= "Where Promotioncode='" & SqlText(Me.TxtPromotioncode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Values are read through the focused row, so focus starts at the first row and moves
            ' forward once per pass, RowCount passes in all; a row with a blank Procode is skipped
            ' but focus still advances.
            GridView.MoveFirst()
            For I As Integer = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Procode")).Length > 0 Then
                    strSql = "Insert Into Profreehead(Promotioncode,Procode,Prodes,Procalc,Provalue,Profreeby)"
                    strSql &= "Values ('" & SqlText(Me.TxtPromotioncode.Text) & "',"
                    ' With type index 0, every inserted row gets Procode 'ALL' instead of the code
                    ' in the grid.
                    If ComboProtype.SelectedIndex = 0 Then
                        strSql &= "'ALL',"
                    Else
                        strSql &= "'" & SqlText(GridView.GetFocusedRowCellValue("Procode")) & "',"
                    End If
                    strSql &= "'" & SqlText(GridView.GetFocusedRowCellValue("Prodes")) & "',"
                    ' Only the first character of the cell is stored; for example, a cell holding
                    ' "Yes" is saved as "Y".
                    strSql &= "'" & SqlText(Mid(GridView.GetFocusedRowCellValue("Procalc"), 1, 1)) & "',"
                    strSql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Provalue")) & ","
                    strSql &= "'" & SqlText(Mid(GridView.GetFocusedRowCellValue("Profreeby"), 1, 1)) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()

                    End With
                End If
                GridView.MoveNext()
            Next I
            GridView.MoveFirst()
            'Delete Profreedetail
            strSql = "Delete From Profreedetail "
            strSql &= "Where Promotioncode='" & SqlText(Me.TxtPromotioncode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()

            End With

            GridViewStcode.MoveFirst()
            For I As Integer = 0 To GridViewStcode.RowCount - 1
                If Trim(GridViewStcode.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    strSql = "Insert Into Profreedetail(Promotioncode,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    strSql &= " Costtype,Stminus,SNtype,Quan,Stquan,Cost,Sumcost)"
                    strSql &= " Values ('" & SqlText(Me.TxtPromotioncode.Text) & "',"
                    ' Item is the grid position plus one, not a running count, so if row 2 has a
                    ' blank Stcode the saved items are 1 and 3.
                    strSql &= "" & I + 1 & ","
                    strSql &= "'" & SqlText(GridViewStcode.GetFocusedRowCellValue("Stcode")) & "',"
                    strSql &= "'" & SqlText(GridViewStcode.GetFocusedRowCellValue("Stdes")) & "',"
                    strSql &= "'" & SqlText(GridViewStcode.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Stitem")) & ","
                    strSql &= "'" & SqlText(GridViewStcode.GetFocusedRowCellValue("Usecount")) & "',"
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Stcut")) & ","
                    strSql &= "'" & SqlText(GridViewStcode.GetFocusedRowCellValue("Locationcode")) & "',"
                    strSql &= "'" & SqlText(Mid(GridViewStcode.GetFocusedRowCellValue("Cuttype"), 1, 1)) & "',"
                    strSql &= "'" & SqlText(Mid(GridViewStcode.GetFocusedRowCellValue("Costtype"), 1, 1)) & "',"
                    strSql &= "'" & SqlText(Mid(GridViewStcode.GetFocusedRowCellValue("Stminus"), 1, 1)) & "',"
                    strSql &= "'" & SqlText(Mid(GridViewStcode.GetFocusedRowCellValue("SNtype"), 1, 1)) & "',"
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Quan")) & ","
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Stquan")) & ","
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Cost")) & ","
                    strSql &= "" & SqlNumber(GridViewStcode.GetFocusedRowCellValue("Sumcost")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()

                    End With
                End If
                GridViewStcode.MoveNext()
            Next I
            GridViewStcode.MoveFirst()

            ' Commit happens only after every insert has succeeded; when myClearText is "Y", the
            ' form is cleared afterward.
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            ' Any failure shows the message and then tries to roll back; an error thrown by
            ' Rollback itself is ignored, so the Finally block still runs.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on success, on failure and on the not-found exit, returning the caption to Add
            ' mode and closing the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Turns a value into text for a quoted literal: Nothing or DBNull gives an empty string, and
    ''' single quotes are doubled, so O'Neil becomes O''Neil. For MySQL (type 2), backslashes are
    ''' doubled first, so a\b becomes a\\b.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim s As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then s = CStr(value)
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

#End Region


    ''' <summary>
    ''' The toolbar delete button hands off to DeleteData; it does not go through EditData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click

        DeleteData()

    End Sub

    ''' <summary>
    ''' The returned text goes into the SQL without quotes, so the cell must already hold something
    ''' the database reads as a number; Nothing concatenates to empty text and takes the branch
    ''' below.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
