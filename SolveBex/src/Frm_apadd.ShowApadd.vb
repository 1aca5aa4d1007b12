' Loads one saved document into this form for editing. ShowApadd opens a connection for the
' provider chosen by myDatabasetype, reads the head row into the header controls, then fills the
' grid with detail lines and loads serial, lot and cash rows into form-level datasets. mChkLoop is
' cleared on entry and set True only after every query has run without an exception. The two
' handlers below pass a receiving document number to ShowRecv, taken either from a seek dialog or
' from the typed text.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apadd
    Inherits Form

    ''' <summary>
    ''' An empty SeekDoc returns at once, leaving mChkLoop and every control as they were.
    ''' </summary>
    Private Sub ShowApadd(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        ' Case 0 is OleDb, 1 is SqlClient and 2 is MySql; any other value leaves myConn and myCmd
        ' holding whatever they held before.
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
        Dim mySql As String = ""
        ' OleDb binds positional "?" placeholders and ignores the parameter name, while SqlClient
        ' and MySql bind by name. That is why every AddWithValue below uses "@Docno", even for the
        ' View_cash query, which compares Refdoc.
        Dim myParam As String = If(myDatabasetype = 0, "?", "@Docno")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '------Head-----------
            mySql = "Select * From Apaddhead Where Docno=" & myParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' myCmd was recreated above, so this is the only parameter in its collection.
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows does not depend on Read. When no head row exists, the header controls, the
            ' grid and the serial and lot datasets keep their previous contents.
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtRecvdoc.Text = mySqldr.Item("Recvdoc")
                TxtRecvday.DateTime = mySqldr.Item("Recvday")
                TxtPodoc.Text = mySqldr.Item("Refdoc")
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptel.Text = mySqldr.Item("Aptel")
                TxtApfax.Text = mySqldr.Item("Apfax")
                LbAptaxid.Text = mySqldr.Item("Aptaxid")
                LbApbranchcode.Text = mySqldr.Item("Apbranchcode")
                ' Stored codes are 1-based and combo indexes 0-based, so Buytype 2 selects index
                ' 1.
                ComboBuytype.SelectedIndex = CInt(mySqldr.Item("Buytype")) - 1
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtReason.Text = mySqldr.Item("Reason")
                TxtComments.Text = mySqldr.Item("Comments")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtOldmoney.Value = mySqldr.Item("Oldmoney")
                TxtNewmoney.Value = mySqldr.Item("Newmoney")
                TxtNewdiff.Value = mySqldr.Item("Newdiff")
                TxtNewtax.Value = mySqldr.Item("Newtax")
                TxtNewall.Value = mySqldr.Item("Newall")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")
                myUserCode = mySqldr.Item("Usercode")
                ' The reader is closed before the adapters run on the same open connection,
                ' because that connection cannot run another command while a data reader is still
                ' open on it.
                mySqldr.Close()
                mySql = "Select * From Apadddetail Where Docno= " & myParam
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                Dim myDS_detail As New DataSet
                ' Fill leaves an already open connection open, so the following queries can reuse
                ' it.
                myAdapter.Fill(myDS_detail, "Apadddetail")
                GridControl.DataSource = myDS_detail.Tables("Apadddetail")

                '-----------mySN---------------
                mySql = "Select * From ApaddSN Where Docno=" & myParam
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                ' Serial rows go into myDataset under table "mySN", and lot rows into myDsApLot.
                ' These are kept at form level rather than bound to a control.
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "mySN")
                mySql = "Select * From Apaddlotno Where Docno=" & myParam
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                myDsApLot = New DataSet
                myAdapter.Fill(myDsApLot, "Apaddlotno")
            End If
            ' This closes the reader in the no-row case. In the found case the reader is already
            ' closed, and closing it again has no effect.
            mySqldr.close()

            ' Cash rows are loaded whether or not a head row was found.
            mySql = "Select * From View_cash Where Refdoc=" & myParam
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)


            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")
            ' The connection is closed here on success and in the Catch on failure.
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' Any failure leaves mChkLoop False. Controls filled before the failing step keep
            ' their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnSeekRecv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekRecv.Click
        Dim frmSeek_recv As New Frm_seekrecv

        ' "ORG" places the dialog at myScreenX and myScreenY, and "FHD" centres it. Any other
        ' value keeps the dialog's default position.
        Select Case myFormSize
            Case "ORG"
                frmSeek_recv.Location = New Point(myScreenX, myScreenY)
            Case "FHD"
                frmSeek_recv.StartPosition = FormStartPosition.CenterScreen
        End Select

        frmSeek_recv.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmSeek_recv.Dispose()
        ' The choice is read from myFormParameterStrA after the dialog closes. A blank or
        ' whitespace-only value skips loading.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRecv(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the field with any non-empty text, untrimmed, reloads the receiving document through
    ''' ShowRecv.
    ''' </summary>
    Private Sub TxtRecvcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRecvdoc.Leave
        If TxtRecvdoc.Text.Length > 0 Then
            ShowRecv(TxtRecvdoc.Text)
        End If
    End Sub

End Class
