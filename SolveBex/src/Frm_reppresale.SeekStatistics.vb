' Provides the lookup buttons and the yearly presale-count summary for this report form. Each
' lookup button opens a modal search dialog picked by the checked radio buttons, then copies the
' shared value myFormParameterStrA into the begin or end text box. The generate button runs
' StatisticalData first and then the two chart routines. StatisticalData turns the typed year into
' a 1 January to 31 December range, runs four count queries on Presalehead for the current branch,
' one per Presalestatus value '0' to '3', and shows the totals. The queries share one connection,
' command and reader in sequence.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraCharts

Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks are separate Ifs, not ElseIf, so every checked button in this list opens its own
    ''' dialog, one after another.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekBegin.Click
        '----เรียกไปหน้าค้นหาอาหาร
        If RadioButton2.Checked = True Then
            Dim dSearch As New Frm_seekarcode
            ' ORG places the dialog at myScreenX and myScreenY, and FHD centres it. Any other
            ' myFormSize value leaves the dialog at its default start position.
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog blocks until the dialog closes. A form shown modally is not disposed when
            ' it closes, which is why Dispose follows straight after.
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '----เรียกไปหน้าค้นหาพนักงาน
        If RadioButton5.Checked = True Then
            Dim dSearch As New Frm_seekpersoncode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '----เรียกไปหน้าค้นหาผู้ดูแลระบบ
        If RadioButton6.Checked = True Then
            Dim dSearch As New Frm_seekusercode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-----เรียกไปค้นหาบาร์โค้ด
        If RadioButton8.Checked = True Then
            Dim dSearch As New Frm_seekarcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาผู้จำหน่าย
        If RadioButton10.Checked = True Then
            Dim dSearch As New Frm_seekstcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาผู้จำหน่าย
        If RadioButton12.Checked = True Then
            Dim dSearch As New Frm_seekstcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาพนักงาน
        If RadioButton13.Checked = True Then
            Dim dSearch As New Frm_seekpersoncode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        ' This runs whether or not a dialog opened, so the box takes whatever myFormParameterStrA
        ' holds at this point. Trim turns Nothing into an empty string, so an empty, blank or
        ' Nothing value leaves the existing text untouched.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same dialog choice as the begin button, but the picked value goes to TxtMultiend instead of
    ''' TxtMultibegin.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekEnd.Click
        '----เรียกไปหน้าค้นหาอาหาร
        If RadioButton2.Checked = True Then
            Dim dSearch As New Frm_seekarcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '----เรียกไปหน้าค้นหาพนักงาน
        If RadioButton5.Checked = True Then
            Dim dSearch As New Frm_seekpersoncode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '----เรียกไปหน้าค้นหาผู้ดูแลระบบ
        If RadioButton6.Checked = True Then
            Dim dSearch As New Frm_seekusercode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-----เรียกไปค้นหาบาร์โค้ด
        If RadioButton8.Checked = True Then
            Dim dSearch As New Frm_seekarcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาผู้จำหน่าย
        If RadioButton10.Checked = True Then
            Dim dSearch As New Frm_seekstcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาผู้จำหน่าย
        If RadioButton12.Checked = True Then
            Dim dSearch As New Frm_seekstcode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        '-------เรียกไปค้นหาพนักงาน
        If RadioButton13.Checked = True Then
            Dim dSearch As New Frm_seekpersoncode
            If myFormSize = "ORG" Then dSearch.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then dSearch.StartPosition = FormStartPosition.CenterScreen
            dSearch.ShowDialog(Me)
            dSearch.Dispose()
        End If
        ' The same blank check as the begin button keeps the current end value when nothing usable
        ' came back.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' StatisticalData returns no status. The charts are built even if it stopped early on an empty
    ''' year or showed an error.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenSaleyear.Click
        '----คำนวณข้อมูลตัวเลขสถิติการขาย
        Call StatisticalData()
        '----กราฟแสดงใบสั่งจอง
        Call GenChartSummaryofpresale()
        '----กราฟแสดงการอนุมัติใบสั่งจอง
        Call GenChartSummaryofpresaleapprove()
    End Sub

    ''' <summary>
    ''' Fills the four count boxes for one calendar year of the current branch, with one COUNT query
    ''' per status code.
    ''' </summary>
    Private Sub StatisticalData()
        ' Stops before any connection is made when the year box is empty or only spaces.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were before.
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
        Dim mynum As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' A connection string cannot be changed on an open connection, so a connection
                ' left open is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '------วันที่เริ่ม
            Dim mBegin As Integer = CInt(TxtSaleyear.Text)
            Dim mEnd As Integer = CInt(TxtSaleyear.Text)
            ' Years above 2500 are treated as Buddhist-era and shifted by 543. For example, 2567
            ' becomes 2024, while 2024 stays as it is. Text that is not a number makes CInt throw,
            ' and the Catch below reports it.
            If mBegin > 2500 Then
                mBegin = mBegin - 543
            End If
            If mEnd > 2500 Then
                mEnd = mEnd - 543
            End If

            Dim date1 As Date
            ' Builds 1 January of the start year. For year 2024 the text is "01/01/2024", parsed
            ' with the invariant culture so the local calendar does not affect it.
            date1 = Date.ParseExact("01/" & 1.ToString("00") & "/" & mBegin.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            '----วันที่สุดท้าย
            Dim mymaxday As Integer = Date.DaysInMonth(mEnd, 12)
            Dim date2 As Date
            ' DaysInMonth for December is always 31, so date2 is 31 December. For 2024 it parses
            ' "31/12/2024".
            date2 = Date.ParseExact(mymaxday.ToString & "/" & 12.ToString("00") & "/" & mEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The counters start at zero, so a query that returns no row or a NULL still shows 0.
            Dim mSale, mWaiting, mApprove, mNoapprove As Decimal
            mSale = 0
            mWaiting = 0
            mApprove = 0
            mNoapprove = 0
            '------จำนวนขายแต่ละบิล
            mySql = "Select Count(Docno) As Presalequans From Presalehead "
            ' Between includes both ends, so documents dated on 1 January and on 31 December are
            ' counted.
            mySql = mySql & " Where Days Between " & SeekDate(date1.Date) & " And " & SeekDate(date2.Date) & " "
            ' Single quotes in the branch number are doubled so they stay inside the SQL string
            ' literal.
            mySql = mySql & " And Presalestatus = '0' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' The same reader variable is reused for all four queries. Each reader must be
                ' closed before the next ExecuteReader on this connection.
                mySqldr = .ExecuteReader
            End With
            ' COUNT with no GROUP BY returns one row even when nothing matches. HasRows and
            ' IsDBNull then decide between the value and zero.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Presalequans")) Then
                    mSale = CDec(mySqldr.Item("Presalequans"))
                Else
                    mSale = 0
                End If
            End If
            ' Closing the reader here frees the connection for the next query.
            mySqldr.Close()
            '------จำนวนใบสั่งจองที่ยังไม่อนุมัติ
            mySql = "Select Count(Docno) As Presalewaiting From Presalehead "
            mySql = mySql & " Where Days Between " & SeekDate(date1.Date) & " And " & SeekDate(date2.Date) & " "
            ' Status '1' is counted as orders still waiting for approval.
            mySql = mySql & " And Presalestatus ='1' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Presalewaiting")) Then
                    mWaiting = CDec(mySqldr.Item("Presalewaiting"))
                Else
                    mWaiting = 0
                End If
            End If
            mySqldr.Close()
            '------จำนวนใบสั่งจองที่อนุมัติแล้ว
            mySql = "Select Count(Docno) As Presaleapprove From Presalehead "
            mySql = mySql & " Where Days Between " & SeekDate(date1.Date) & " And " & SeekDate(date2.Date) & " "
            ' Status '2' is counted as approved orders.
            mySql = mySql & " And Presalestatus ='2' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Presaleapprove")) Then
                    mApprove = CDec(mySqldr.Item("Presaleapprove"))
                Else
                    mApprove = 0
                End If
            End If
            mySqldr.Close()
            '------จำนวนที่ลวบันทึกแต่ไม่อนุมัติ
            mySql = "Select Count(Docno) As Presalenoapprove From Presalehead "
            mySql = mySql & " Where Days Between " & SeekDate(date1.Date) & " And " & SeekDate(date2.Date) & ""
            ' Status '3' is counted as orders that were recorded but not approved.
            mySql = mySql & " And Presalestatus ='3' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Presalenoapprove")) Then
                    mNoapprove = CDec(mySqldr.Item("Presalenoapprove"))
                Else
                    mNoapprove = 0
                End If
            End If
            mySqldr.Close()
            '-----
            TxtPresale.Text = mSale.ToString("N0")
            TxtWaiting.Text = mWaiting.ToString("N0")
            TxtApprove.Text = mApprove.ToString("N0")
            TxtNoapprove.Text = mNoapprove.ToString("N0")
            myConn.Close()
        Catch ex As Exception
            ' Every failure, including bad year text, a date parse error or a SQL error, ends here
            ' with mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset and the connection closed on both the success path and the
            ' error path. Calling Close on an already closed connection does nothing.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
