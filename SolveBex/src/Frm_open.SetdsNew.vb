' Removes every row of one item from the open serial-number or lot dataset, and handles the
' stock-code lookup button. SetdsNew fills an empty table with the database schema and copies over
' each row of the other items. It then swaps the shared dataset reference. Both routines work
' through form-wide state: myConn, myAdapter, myDatabasetype and the dialog result strings.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports MySql.Data.MySqlClient
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    Public Sub SetdsNew(ByVal mItems As Integer, ByVal mType As String)
        ' Returns without opening a connection only when both tables are empty. Both tables must
        ' exist because both counts are evaluated.
        If myDsOpenSN.Tables("mySN").Rows.Count = 0 And myDsOpenLot.Tables("Openlotno").Rows.Count = 0 Then
            Exit Sub
        End If
        ' ===========================================

        Select Case myDatabasetype
            ' The value selects the provider: 0 is OleDb, 1 is SQL Server, 2 is MySQL. Any other
            ' value leaves myConn as the object it already held.
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim strSql As String = ""
        Try
            With myConn
                ' Closes any open connection first, because ADO.NET does not allow
                ' ConnectionString to change while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' "Y" rebuilds the serial table and "F" rebuilds the lot table. Any other mType only
            ' opens and closes the connection.
            If mType = "Y" Then
                Dim mrowSql As DataRow
                ' Filters on a fixed Docno, so the Fill gives a table with SaleSN's columns. Rows
                ' are then copied into it, and any row that did match would stay.
                strSql = "Select * From SaleSN Where Docno = 'XXXXBLANKXXXX' "
                '====================
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
                End Select
                Dim myNewDsSN As System.Data.DataSet = New System.Data.DataSet
                myAdapter.Fill(myNewDsSN, "mySN")
                For i As Integer = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                    ' Skips rows of the removed item. For example, Items 1,2,2,3 with mItems=2
                    ' leave 1 and 3, which are not renumbered.
                    If mItems = myDsOpenSN.Tables("mySN").Rows(i)("Item") Then GoTo L10
                    mrowSql = myNewDsSN.Tables("mySN").NewRow()
                    mrowSql("Item") = myDsOpenSN.Tables("mySN").Rows(i)("Item")
                    mrowSql("SN") = myDsOpenSN.Tables("mySN").Rows(i)("SN")
                    mrowSql("SNLocation") = myDsOpenSN.Tables("mySN").Rows(i)("SNLocation")
                    myNewDsSN.Tables("mySN").Rows.Add(mrowSql)
L10:
                Next
                ' Only Item, SN and SNLocation are copied, so other columns of the new rows hold
                ' their defaults.
                myDsOpenSN = myNewDsSN
            End If

            ' =========================================================
            If mType = "F" Then
                Dim mNewDsLot As System.Data.DataSet

                strSql = "Select * From Openlotno Where Docno = 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
                End Select
                Dim myrowlot As DataRow
                mNewDsLot = New System.Data.DataSet
                ' The lot table is rebuilt in the same way. Seven columns are copied per row, and
                ' rows whose Item equals mItems are skipped.
                myAdapter.Fill(mNewDsLot, "Openlotno")

                For i As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                    If mItems = myDsOpenLot.Tables("Openlotno").Rows(i)("Item") Then GoTo L20
                    myrowlot = mNewDsLot.Tables("Openlotno").NewRow()
                    myrowlot("Item") = myDsOpenLot.Tables("Openlotno").Rows(i)("Item")
                    myrowlot("Stcode") = myDsOpenLot.Tables("Openlotno").Rows(i)("Stcode")
                    myrowlot("Lotno") = myDsOpenLot.Tables("Openlotno").Rows(i)("Lotno")
                    myrowlot("Lotlocation") = myDsOpenLot.Tables("Openlotno").Rows(i)("Lotlocation")
                    myrowlot("Lotquan") = myDsOpenLot.Tables("Openlotno").Rows(i)("Lotquan")
                    myrowlot("Lotcost") = myDsOpenLot.Tables("Openlotno").Rows(i)("Lotcost")
                    myrowlot("Lotsumcost") = myDsOpenLot.Tables("Openlotno").Rows(i)("Lotsumcost")
                    mNewDsLot.Tables("Openlotno").Rows.Add(myrowlot)
L20:
                Next
                ' If an exception occurs before this assignment, myDsOpenLot keeps its old rows.
                myDsOpenLot = mNewDsLot
            End If
            ' =========================================================
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            ' Shows the error with the mErrorMsg prefix. Because of Finally, the connection is
            ' closed on the error path as well as the normal one.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try


    End Sub

    Private Sub RpStcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim frm As Frm_seekstcode = New Frm_seekstcode
        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Other
        ' values keep the dialog's own default position.
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        ' The dialog returns its choice through the shared strings, and a non-blank B overrides A.
        ' For example, A="X" with B="" calls ShowStcode("X",1). Both strings are then cleared so
        ' the next click starts blank.
        If Trim(myFormParameterStrA).Length > 0 Then
            If Trim(myFormParameterStrB).Length > 0 Then myFormParameterStrA = myFormParameterStrB
            ShowStcode(myFormParameterStrA, 1)
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
    End Sub
End Class
