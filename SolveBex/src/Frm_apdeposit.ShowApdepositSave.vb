' Loads an existing Apdeposithead record into the form and saves the form through a toolbar
' button. ShowApdeposit opens a connection of the provider type chosen by myDatabasetype. It reads
' the header row into the text boxes, binds the matching Apdepositdetail rows to GridControl and
' fills the form-level myDsCash with View_cash rows for the same document. Finding a header
' switches the form title to edit mode, and SaveData later reads that title through ChkMode to
' choose between AddData and EditData. The connection, command, reader and adapter are form-level
' fields reused across calls.
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' SeekCode is the document number; an empty code returns without touching the form or the
    ''' database.
    ''' </summary>
    Private Sub ShowApdeposit(ByVal SeekCode As String)
        Dim sql As String
        Dim ds As DataSet
        Dim prmDocno As String = "@Docno"
        Dim prmSrcdoc As String = "@Srcdoc"
        If SeekCode.Length = 0 Then Exit Sub

        ' OleDb binds parameters by position, so its placeholders become "?" and values must be
        ' added in the order they appear in the SQL; the other two providers bind by the "@"
        ' names.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                prmDocno = "?"
                prmSrcdoc = "?"
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        sql = ""
        Try
            With myConn
                ' Closes any connection left open by an earlier use before the connection string
                ' is set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sql = "Select * From Apdeposithead Where Docno=" & prmDocno
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Parameters.AddWithValue(prmDocno, SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first matching row; when no header matches, HasRows is False,
            ' nothing is filled and the title keeps its current mode.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Switching the title to edit mode is what makes SaveData call EditData instead of
                ' AddData for this document.
                Me.Text = SetMode(mFormtext, "Edit") 'ตั้งค่าฟอร์ม
                TxtDocno.Text = mySqldr.Item("Docno")
                ' A NULL text column is shown as empty; a NULL date or amount makes its assignment
                ' throw, so the form is left partly filled and the error message is shown.
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times").ToString()
                TxtApcode.Text = mySqldr.Item("Apcode").ToString()
                TxtAptitle.Text = mySqldr.Item("Aptitle").ToString()
                TxtApname.Text = mySqldr.Item("Apname").ToString()
                TxtApaddr1.Text = mySqldr.Item("Apaddr1").ToString()
                TxtApaddr2.Text = mySqldr.Item("Apaddr2").ToString()
                TxtApemail.Text = mySqldr.Item("Apemail").ToString()
                TxtAptel.Text = mySqldr.Item("Aptel").ToString()
                TxtApfax.Text = mySqldr.Item("Apfax").ToString()
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")

                TxtComments.Text = mySqldr.Item("Comments").ToString()
                ' The reader is closed before the adapters run on the same connection, since
                ' SqlClient and MySql refuse a new command while a reader is still open on it.
                mySqldr.Close()
                '--------------- อ่านรายการสินค้า -------------------------------------------------------
                sql = "Select * From Apdepositdetail Where Docno= " & prmDocno
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)
                End Select
                ' Reuses prmDocno, so for OleDb this is a single "?" bound by position.
                myAdapter.SelectCommand.Parameters.AddWithValue(prmDocno, SeekCode)
                ds = New DataSet
                myAdapter.Fill(ds, "Apdepositdetail")
                GridControl.DataSource = ds.Tables("Apdepositdetail")

                '---------------------------------------2012/06/06--ค้นหา SrcDoc โดยใส่รายการเหมือนหน้าจอ Frm_Cash
                sql = "Select * From View_cash Where Refdoc=" & prmDocno & " And Srcdoc=" & prmSrcdoc & " "
                ' The cash query matches rows whose Refdoc is this document and whose Srcdoc is
                ' this form's Name.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(prmDocno, SeekCode)
                ' Srcdoc is added after Docno to follow the placeholder order in the SQL, which
                ' positional OleDb binding depends on.
                myAdapter.SelectCommand.Parameters.AddWithValue(prmSrcdoc, Me.Name)

                ' myDsCash is form-level, so the loaded cash rows stay available to other code
                ' after this method returns.
                myDsCash = New DataSet
                myAdapter.Fill(myDsCash, "View_cash")
            End If


            myConn.Close()
        Catch ex As Exception
            ' Shows mErrorMsg followed by the exception text, then closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar Save button only delegates to SaveData.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub


    Private Sub SaveData()
        '---------บันทึกข้อมูลตาราง Apdeposithead ---------------------- 
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' SaveData exits only when both the add and the edit rights are "N". Otherwise ChkMode
        ' reads the mode held in the form title: "A" saves a new document, and any other mode
        ' saves as an edit.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub


End Class
