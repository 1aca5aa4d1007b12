' Loads and fills the grid data behind barcode entry on this form, choosing OleDb, SQL Server or
' MySQL classes from myDatabasetype (0, 1 or 2) on each call. SetTemp replaces myDsBarcode and
' myDsStLot with tables filled by queries filtered on fixed placeholder keys, and binds the
' View_stcode table to GridControl. FindBarcode then walks the rows of that same table and copies
' Barcodeitem from the database for each Stcode and Stitem pair. Pressing Enter or Tab in
' TxtBarcode hands the entry to AddBarcode once the two locations differ.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.DataRow
Imports System.Data.DataColumn
Imports MySql.Data.MySqlClient
Partial Public Class Frm_barcodereadtrans
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs myDsBarcode to hold a View_stcode table with Stcode, Stitem and Barcodeitem columns,
    ''' as SetTemp creates it. One query runs per row over a single open connection, and rows
    ''' without a match keep their current Barcodeitem.
    ''' </summary>
    Private Sub FindBarcode()
        Dim mydr As OleDbDataReader
        Dim mydr1 As SqlDataReader
        Dim mydr2 As MySqlDataReader

        ' A myDatabasetype outside 0 to 2 leaves myConn and myCmd as they were from the previous
        ' call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mySql As String = ""
        Dim i As Integer
        Dim mycode As String
        Dim myitem As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mycode = ""
            myitem = 1
            For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mycode = myDsBarcode.Tables("View_stcode").Rows(i).Item("Stcode")
                myitem = myDsBarcode.Tables("View_stcode").Rows(i).Item("Stitem")
                ' OleDb binds parameters by position to the ? markers, so the two AddWithValue
                ' calls below must stay in Stcode, Stitem order; the other providers bind by the @
                ' names.
                If myDatabasetype = 0 Then
                    mySql = "Select * From View_stcode Where Stcode = ? And Stitem = ? "
                Else
                    mySql = "Select * From View_stcode Where Stcode = @Stcode And Stitem = @Stitem "
                End If

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    ' myCmd is reused on every pass of the loop, so without clearing, each row's
                    ' parameters would pile up after the previous row's.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", mycode)
                    .Parameters.AddWithValue("@Stitem", myitem)
                    mySqldr = .ExecuteReader
                End With

                ' When nothing matches, Read returns False and HasRows is False, so the table row
                ' is left untouched; only the first matching row is used.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    myDsBarcode.Tables("View_stcode").Rows(i).Item("Barcodeitem") = _
                        mySqldr.Item("Barcodeitem")
                End If
                ' The reader must be closed before the next ExecuteReader on the same connection.
                mySqldr.close()
            Next

            myConn.Close()
        Catch ex As Exception
            ' An error ends the loop, so rows after the failing one are not updated.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' A mClearStatus of "N" leaves the existing datasets and grid binding as they are.
    ''' </summary>
    Private Sub SetTemp()
        If mClearStatus = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySql As String = ""

        ' Stdcost is aliased as Quan, Stquan and Productmoney, and Locationmain as Locationcode,
        ' so the grid table gets those extra columns alongside View_stcode's own.
        mySql = "Select View_stcode.*,Stdcost As Quan," & _
                "Stdcost As Stquan, Locationmain As Locationcode," & _
                "Stdcost As Productmoney "
        mySql = mySql & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            ' A fresh DataSet replaces the previous one, so rows already entered are dropped and
            ' the grid is rebound to the new table.
            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")

            GridControl.DataSource = myDsBarcode.Tables("View_stcode")


            ' Item is aliased as Stcarditem, and the result fills myDsStLot under the table name
            ' Trans.
            mySql = "Select Openlotno.*,Item As Stcarditem  From Openlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myDsStLot = New DataSet
            myDsStLot.Clear()
            myAdapter.Fill(myDsStLot, "Trans")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Equal main and transfer locations stop the entry with a warning; the Exit Sub also
            ' skips refocusing the text box.
            If GetLocationmain() = GetLocationtrans() Then

                MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            AddBarcode()
        End If
        TxtBarcode.Focus()
    End Sub


End Class
