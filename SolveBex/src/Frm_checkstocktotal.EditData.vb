' Saves the stock-check rows shown in the grid to the database in one transaction, using OleDb,
' SQL Server or MySQL objects as chosen by myDatabasetype. For each grid row, the first character
' of Adjusttype decides the path: either the location quantity and the stock total are adjusted
' directly, or a stock-card movement is written, priced at the item's current total cost. All SQL
' is built as text, with SqlText quoting strings and SqlNumber formatting numbers. The connection,
' command, reader and transaction are form-level fields, so each reader is closed before the next
' command runs on the same connection.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts to Decimal and formats with the invariant culture, so the decimal point is always
    ''' "." whatever the user's regional settings are. For example, 1234.5 becomes "1234.5", never
    ''' "1234,5". A Nothing value becomes "0", while DBNull makes Convert.ToDecimal throw, which
    ''' ends up in EditData's Catch.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToString(Convert.ToDecimal(value), System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Checks that editing is allowed, that the grid has rows and that the user confirms. It then
    ''' writes every grid row inside one ReadCommitted transaction, so either all rows are saved or
    ''' the rollback undoes them all. Leaving early through these checks skips the Finally block, so
    ''' mChkrundoc is reset only once the save has been attempted.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Creates the connection and command objects for the configured provider: 0 is OleDb, 1 is
        ' SQL Server and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select
        Dim mySQL As String = ""
        Dim mStcarditem As Integer

        Try

            ' The connection string can only be replaced on a closed connection, so an open one is
            ' closed first.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The maximum is read again for each row, so rows inserted earlier in the same
            ' transaction are counted. For example, a maximum of 41 gives 42, and the next row
            ' then sees 42 and gets 43.
            For il As Integer = 0 To GridView.RowCount - 1
                mStcarditem = 0
                mySQL = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
                ' The maximum is read under a lock held until commit, so another save waits for it.
                If myDatabasetype = 1 Then mySQL = mySQL & "With (Updlock, Holdlock) "
                ' MySQL takes its lock with FOR UPDATE. For OleDb no lock clause is added.
                If myDatabasetype = 2 Then mySQL = mySQL & "For Update "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                ' The aggregate returns one row even on an empty table, but its value is then
                ' NULL, so mStcarditem stays 0.
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                        mStcarditem = mySqldr.Item("MaxStcarditem") + 1
                    End If
                End If
                ' The reader has to be closed before the shared command runs another statement on
                ' this connection.
                mySqldr.Close()
                ' When the first character of Adjusttype is "1", the row adjusts Stocklocation and
                ' Stocktotal directly. Any other value writes a Stcard movement instead.
                If Mid(GridView.GetRowCellValue(il, GridView.Columns("Adjusttype")), 1, 1) = "1" Then
                    mySQL = "Select * From Stocklocation "
                    mySQL = mySQL & " Where Stcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "' "
                    mySQL = mySQL & "And Locationcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Locationcode"))) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mySqldr.Close()
                        mySQL = "Update Stocklocation Set "
                        ' Totaldiff is subtracted when Totalall exceeds Totalcard and added
                        ' otherwise. For example, with Totalall 12, Totalcard 10 and Totaldiff 2
                        ' the statement is Quan=Quan - 2. Equal totals also take the adding
                        ' branch.
                        If GridView.GetRowCellValue(il, GridView.Columns("Totalall")) > GridView.GetRowCellValue(il, GridView.Columns("Totalcard")) Then
                            mySQL = mySQL & "Quan=Quan - " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & " "
                        Else
                            mySQL = mySQL & "Quan=Quan + " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & " "
                        End If
                        mySQL = mySQL & " Where Stcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "' "
                        mySQL = mySQL & "And Locationcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Locationcode"))) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        mySqldr.Close()
                        ' With no row for this item and location yet, a new row is created that
                        ' holds Totaldiff as its quantity.
                        mySQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                        mySQL = mySQL & " Values ('" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "',"
                        mySQL = mySQL & "'" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Locationcode"))) & "',"
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                    mySQL = "Select * From Stocktotal "
                    mySQL = mySQL & " Where Stcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mySqldr.Close()
                        ' Sumcost is assigned before Totalquan. MySQL uses already-updated values
                        ' in later assignments, so this order keeps Sumcost computed from the old
                        ' Totalquan on every provider.
                        mySQL = "Update Stocktotal Set "
                        If GridView.GetRowCellValue(il, GridView.Columns("Totalall")) > GridView.GetRowCellValue(il, GridView.Columns("Totalcard")) Then
                            mySQL = mySQL & "Sumcost=Cost * (Totalquan - " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & "),"
                            mySQL = mySQL & "Totalquan=Totalquan - " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & " "
                        Else
                            mySQL = mySQL & "Sumcost=Cost * (Totalquan + " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & "),"
                            mySQL = mySQL & "Totalquan=Totalquan + " & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & " "
                        End If
                        mySQL = mySQL & " Where Stcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        mySqldr.Close()
                        ' A new total row takes Totaldiff as its quantity, the grid's Cost as unit
                        ' cost, and their product as Sumcost. For example, a quantity of 4 at a
                        ' cost of 2.5 gives a Sumcost of 10.
                        mySQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                        mySQL = mySQL & " Values ('" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "',"
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & ","
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Cost"))) & ","
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Cost")) * GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                Else
                    ' myCost stays 0 when the item has no Stocktotal row, so the movement is then
                    ' recorded with zero cost.
                    Dim myCost As Decimal = 0
                    'SELECT COST
                    mySQL = "Select * From Stocktotal "
                    mySQL = mySQL & " Where Stcode='" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myCost = mySqldr.Item("Cost")
                    End If
                    mySqldr.Close()
                    'INSERT STCARD
                    mySQL = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                    mySQL = mySQL & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                    mySQL = mySQL & " Values (" & mStcarditem & ","
                    mySQL = mySQL & "'" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Stcode"))) & "',"
                    mySQL = mySQL & "'" & SqlText(GridView.GetRowCellValue(il, GridView.Columns("Locationcode"))) & "',"
                    mySQL = mySQL & "'" & CheckDate(Date.Now.Date) & "',"
                    mySQL = mySQL & "'" & Timenow() & "',"
                    mySQL = mySQL & "'" & Me.Name & "',"
                    mySQL = mySQL & "'',"
                    mySQL = mySQL & "'" & ShowFormText(Me.Text) & "',"
                    mySQL = mySQL & "'',"
                    mySQL = mySQL & "'',"
                    ' When Totalcard is greater than Totalall, the difference is written to the
                    ' out columns and the in columns are zeroed. Otherwise it is written to the in
                    ' columns, and equal totals also go there. For example, Totaldiff 3 at cost 5
                    ' gives a sum of 15 on whichever side is chosen.
                    If GridView.GetRowCellValue(il, GridView.Columns("Totalcard")) > GridView.GetRowCellValue(il, GridView.Columns("Totalall")) Then
                        mySQL = mySQL & "0.0,"
                        mySQL = mySQL & "0.0,"
                        mySQL = mySQL & "0.0,"
                        mySQL = mySQL & "'',"
                        mySQL = mySQL & "0,"
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & ","
                        mySQL = mySQL & "" & SqlNumber(myCost) & ","
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff")) * myCost) & ","
                    Else
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff"))) & ","
                        mySQL = mySQL & "" & SqlNumber(myCost) & ","
                        mySQL = mySQL & "" & SqlNumber(GridView.GetRowCellValue(il, GridView.Columns("Totaldiff")) * myCost) & ","
                        mySQL = mySQL & "'',"
                        mySQL = mySQL & "0,"
                        mySQL = mySQL & "0.0,"
                        mySQL = mySQL & "0.0,"
                        mySQL = mySQL & "0.0,"
                    End If
                    mySQL = mySQL & "'" & SqlText(myUserCode) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next il
            ' The grid is cleared only after a successful commit, and only when myClearText is
            ' "Y", so a failed save leaves the rows on screen.
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback runs in its own Try, so a failure while rolling back does not replace
            ' the error that has already been shown to the user.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            mChkrundoc = "N"
            myConn.Close()
        End Try

    End Sub

End Class
