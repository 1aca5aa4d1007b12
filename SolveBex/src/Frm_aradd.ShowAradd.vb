' Loads one stored document and its related rows into this form, and routes the Save button to an
' add or an edit. ShowAradd picks the provider classes from myDatabasetype and opens the shared
' myConn. It copies the Araddhead row into the controls, then fills the detail grid and the
' serial, lot and cash datasets kept in form fields. mChkLoop turns True only when the whole load
' finishes. SaveData checks the add and edit rights, then calls AddData or EditData according to
' ChkMode of the form caption.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    Private Sub ShowAradd(ByVal SeekDoc As String)
        Dim myDs As DataSet
        Dim strSql As String
        Dim strParam As String

        ' An empty key returns before anything changes, so mChkLoop keeps whatever value it had.
        If SeekDoc.Length = 0 Then Exit Sub
        ' Cleared first so that any failure below leaves it False; only the last step of the Try
        ' block sets it True.
        mChkLoop = False
        ' Values 0, 1 and 2 map to OleDb, SQL Server and MySQL; any other value creates no new
        ' connection or command.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        strSql = ""
        ' OleDb binds positional "?" markers by order, so the "@Docno" parameter added later still
        ' fills them; SqlClient and MySQL match the name @Docno.
        strParam = If(myDatabasetype = 0, "?", "@Docno")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Araddhead Where Docno=" & strParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                ' myCmd is new on each call, so exactly one Docno parameter is attached.
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader()
            End With
            ' Read moves to the first matching row. When none exists, HasRows is False: the
            ' controls keep their values and the detail, serial and lot datasets are not reloaded.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = CStr(mySqldr.Item("Docno"))
                ' A DBNull in any of these columns makes CStr, CDate, CInt or CDec throw; the
                ' Catch handles it and mChkLoop stays False.
                TxtDays.DateTime = CDate(mySqldr.Item("Days"))
                TxtTimes.Text = CStr(mySqldr.Item("Times"))
                TxtSaledoc.Text = CStr(mySqldr.Item("Saledoc"))
                TxtSaleday.DateTime = CDate(mySqldr.Item("Saleday"))
                TxtTaxdoc.Text = CStr(mySqldr.Item("Taxdoc"))
                TxtArcode.Text = CStr(mySqldr.Item("Arcode"))
                TxtArtitle.Text = CStr(mySqldr.Item("Artitle"))
                TxtArname.Text = CStr(mySqldr.Item("Arname"))
                TxtAraddr1.Text = CStr(mySqldr.Item("Araddr1"))
                TxtAraddr2.Text = CStr(mySqldr.Item("Araddr2"))
                TxtAremail.Text = CStr(mySqldr.Item("Aremail"))
                TxtArtel.Text = CStr(mySqldr.Item("Artel"))
                TxtArfax.Text = CStr(mySqldr.Item("Arfax"))
                LbArtaxid.Text = CStr(mySqldr.Item("Artaxid"))
                LbArbranchcode.Text = CStr(mySqldr.Item("Arbranchcode"))
                ComboArpricetype.Text = CStr(mySqldr.Item("Arpricetype"))
                ' Saletype and Taxtype are stored from 1, while the combo indexes start at 0, so a
                ' stored 1 selects index 0.
                ComboSaletype.SelectedIndex = CInt(mySqldr.Item("Saletype")) - 1
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = CDec(mySqldr.Item("Taxrate"))
                TxtReason.Text = CStr(mySqldr.Item("Reason"))
                TxtTotalamount.Value = CDec(mySqldr.Item("Totalamount"))
                TxtTotaltrade.Value = CDec(mySqldr.Item("Totaltrade"))
                TxtTotaltax.Value = CDec(mySqldr.Item("Totaltax"))
                TxtTotalall.Value = CDec(mySqldr.Item("Totalall"))
                TxtOldmoney.Value = CDec(mySqldr.Item("Oldmoney"))
                TxtNewmoney.Value = CDec(mySqldr.Item("Newmoney"))
                TxtNewdiff.Value = CDec(mySqldr.Item("Newdiff"))
                TxtNewtax.Value = CDec(mySqldr.Item("Newtax"))
                TxtNewall.Value = CDec(mySqldr.Item("Newall"))
                TxtTotalnovat.Value = CDec(mySqldr.Item("Totalnovat"))
                TxtComments.Text = CStr(mySqldr.Item("Comments"))
                ' The adapters below run on the same myConn, so the reader must be closed before
                ' they execute.
                mySqldr.Close()

                strSql = "Select * From Aradddetail Where Docno=" & strParam & " Order by Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDs = New DataSet
                ' Detail rows come back sorted by Item and are bound straight to the grid.
                myAdapter.Fill(myDs, "Aradddetail")
                GridControl.DataSource = myDs.Tables("Aradddetail")

                strSql = "Select * From AraddSN Where Docno=" & strParam
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                ' The serial rows go into myDataset as table "mySN" and the lot rows into
                ' myDsArLot. Neither is bound here; they stay in fields for other code in the
                ' class.
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "mySN")

                strSql = "Select * From Araddlotno Where Docno=" & strParam & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDsArLot = New DataSet
                myAdapter.Fill(myDsArLot, "Araddlotno")
            End If
            ' Closes the reader on the no-row path; on the found path it is already closed, and a
            ' second Close has no effect.
            mySqldr.Close()

            ' Runs whether or not the header was found, matching View_cash on Refdoc. An unknown
            ' document number therefore still leaves myDsCash with an empty table.
            strSql = "Select * From View_cash Where Refdoc=" & strParam
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")
            myConn.Close()
            ' Reached only after every query succeeds, which marks the load as complete.
            mChkLoop = True
        Catch ex As Exception
            ' The message joins mErrorMsg with the exception text. Datasets filled before the
            ' failure are kept, and mChkLoop remains False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()


        ' Returns only when both rights are "N". If either right is granted, it goes on without
        ' checking that right against the current mode.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' ChkMode reads the mode from the caption, which ShowAradd sets to Edit when it loads a
        ' document. "A" leads to an insert; any other result leads to an update.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub




End Class
