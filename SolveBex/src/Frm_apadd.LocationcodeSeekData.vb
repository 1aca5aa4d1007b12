' Serves the document form's item grid and its search list: it picks a location code for the
' focused line, opens discount and payment dialogs, appends a line with default values, and lists
' header documents by date range or by text. The dialogs return their results through the shared
' strings myFormParameterStrA, myFormParameterStrB and myFormParameterStrC, and a non-empty
' myFormParameterStrA means a value came back. Database calls choose provider objects from
' myDatabasetype into the shared myConn and myCmd, reopen the connection with myStrConn, and close
' it on both success and error.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, _
    ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
    Handles RpLocationcode.ButtonClick
        ' Under Option Strict Off an empty (Nothing) cell also equals "", so the picker opens only
        ' for lines that already carry a location code.
        If GridView.GetFocusedRowCellValue("Locationcode") = "" Then
            Exit Sub
        End If

        'ค้นหาโครงการ
        Dim FormSeek As New Frm_seekstlocation
        ' The picker is seeded with the focused row's Stcode, Stdes, Usecount and Stcut values.
        FormSeek.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        FormSeek.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        FormSeek.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
        FormSeek.mStcut = GridView.GetFocusedRowCellValue("Stcut")
        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()
        ' The picker reports its choice through myFormParameterStrA. Trim of Nothing gives "", so
        ' a blank or missing value leaves the row unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowLocationcode(myFormParameterStrA)
        End If
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Checks that SeekCode exists in the Locationcode table and writes the stored value into the
    ''' focused row's Locationcode cell; an empty code or no match leaves the grid untouched.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
        'หากำหนดการเชื่อมต่อ Database
        Select Case myDatabasetype
            ' 0 selects OleDb, 1 SqlClient and 2 MySQL; any other value leaves myConn and myCmd as
            ' they were.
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

        Dim mSql As String
        Dim mOleDbDataReader As OleDb.OleDbDataReader
        Dim mSqlDataReader As SqlClient.SqlDataReader
        Dim mMySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim mException As Exception
        Dim mItem As Integer

        Try
            If SeekCode.Length = 0 Then
                Exit Sub
            End If

            'เปิดการเชื่อมต่อฐานข้อมูล
            With myConn
                ' The connection string can only be changed on a closed connection, so a shared
                ' connection left open by an earlier call is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb uses the positional ? marker while SqlClient and MySQL use the named
            ' @Locationcode, so one AddWithValue call serves all three; OleDb binds by order and
            ' ignores the name.
            mSql = "Select * From Locationcode Where Locationcode=" & If(myDatabasetype = 0, "?", "@Locationcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' myCmd was just recreated, so this is the only parameter in its collection.
                .Parameters.AddWithValue("@Locationcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                ' Only the first matching row is read. HasRows is tested after Read, so with no
                ' match no cell is written.
                .Read()
                If .HasRows = True Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
                End If
            End With
            myConn.Close()


        Catch ex As Exception
            ' Failures are shown with the mErrorMsg prefix, and the connection is closed here as
            ' well as on the success path.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment dialog only when a document number exists, the first ComboBuytype entry is
    ''' selected and TxtNewall is non-zero.
    ''' </summary>
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If ComboBuytype.SelectedIndex <> 0 Then
            Exit Sub
        ElseIf TxtNewall.Value = 0 Then
            Exit Sub
        End If

        'ตรวจสอบการเพิ่มและแก้ไขข้อมูล
        Dim frmCash As New Frm_cashmoney
        ' The dialog receives the document number, this form's name, the transaction day and
        ' TxtNewall as the remaining total.
        frmCash.TxtDocno.Text = TxtDocno.Text
        frmCash.TxtForname.Text = Me.Name
        frmCash.TxtDays.DateTime = myTransday
        frmCash.TxtTotalremain.Value = TxtNewall.Value

        ' A ChkMode result of "A" for the form title puts the dialog in Add mode; any other result
        ' puts it in Edit mode.
        If ChkMode(Me.Text) = "A" Then
            frmCash.LbMode.Text = "Add"
        Else : frmCash.LbMode.Text = "Edit"
        End If
        frmCash.ShowDialog(Me)
    End Sub

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' mChkLoop stays False while the defaults below are written and is set back to True only
        ' once the new row is settled.
        mChkLoop = False
        GridView.MoveLast()

        Dim mLastRow As Integer
        ' Numbers the new line one past the last line, so a last Item of 3 gives 4. On an empty
        ' grid the value is Nothing, which converts to 0 and gives 1.
        mLastRow = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mLastRow + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "-")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldquan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldsumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

        ' The second AddNewRow commits the filled row and opens another blank new row, which is
        ' deleted at once, so only the defaulted line remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
    Handles RpReduceitemmoney.ButtonClick
        'ตรวจสอบ เพื่อเรียกหน้าจอลด
        Dim FormSearch As New Frm_calcreduce
        ' The calculator opens at a fixed screen position. A positive percent discount seeds it in
        ' "%" mode; otherwise the money discount seeds it in "$" mode.
        FormSearch.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            FormSearch.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else : FormSearch.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        ' The discount base is Cost times Quan, so a cost of 50 and a quantity of 2 give 100.
        FormSearch.TxtAmount.Value = GridView.GetFocusedRowCellValue("Cost") * GridView.GetFocusedRowCellValue("Quan")
        FormSearch.ShowDialog(Me)
        FormSearch.Dispose()
        ' A non-empty myFormParameterStrA means the calculator returned: myFormParameterStrA holds
        ' the money discount and myFormParameterStrB the percent, and both are converted with
        ' CDec.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
    End Sub

    Private Sub BtnSeektopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeektopic.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Lists Apaddhead rows with a non-empty Docno in Days then Docno order, filtered by the date
    ''' range when the search text is blank and by the text otherwise.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        'หากำหนดการเชื่อมต่อ Database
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

        Dim ds As DataSet
        Dim mSql As String = ""
        Dim mOleDbDataReader As OleDb.OleDbDataReader
        Dim mSqlDataReader As SqlClient.SqlDataReader
        Dim mMySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim mException As Exception
        Dim mItem As Integer

        Try
            'เปิดการเชื่อมต่อฐานข้อมูล
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Apaddhead Where Docno <> '' "
            If Trim(TxtSeektopic.Text) = "" Then
                ' The begin and end dates go into the SQL as text built by SeekDate, not as
                ' parameters.
                mSql &= " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else : mSql &= " And (Docno Like " & If(myDatabasetype = 0, "?", "@Seektopic1") & " or Apname Like " & If(myDatabasetype = 0, "?", "@Seektopic2") & ")"
            End If

            mSql &= " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, _
                    myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, _
                    myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, _
                    myConn)
            End Select

            If Trim(TxtSeektopic.Text) <> "" Then
                ' The text is wrapped as "%text%", so "AB" matches any Docno or Apname containing
                ' AB. OleDb fills its two ? markers in this order, Docno first.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seektopic1", "%" & TxtSeektopic.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seektopic2", "%" & TxtSeektopic.Text & "%")
            End If

            ds = New System.Data.DataSet
            myAdapter.Fill(ds, "Apaddhead")
            ' Each search binds the grid to a new DataTable that replaces the previous results.
            GridControlSeekapadd.DataSource = ds.Tables("Apaddhead")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The wait cursor set at the start is restored whether the search succeeds or fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeektopic.Text = ""
    End Sub

    Private Sub GridViewSeekapadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekapadd.Click
        ' Loads the clicked result's Docno into TxtDocno and opens that document through
        ' ShowApadd; an empty result list does nothing.
        If GridViewSeekapadd.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekapadd.GetFocusedRowCellValue("Docno")
            ShowApadd(TxtDocno.Text)
        End If
    End Sub
End Class
