' Handles the search panel and the deposit total of Frm_ardeposit. SeekDataFHD queries
' Ardeposithead through the provider that myDatabasetype selects and binds the rows to
' GridControlSeekardeposit. Clicking a grid row copies its Docno into TxtDocno and passes it to
' ShowArdeposit. UpdateSummary refreshes the grid total and copies it into TxtTotaldeposit.
' BtnAddMoney then hands that total, the document number and the date to Frm_cashmoney.
Imports Stimulsoft.Base
Imports Stimulsoft.Report
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Management


Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recalculates the grid's footer totals first, so the Deposit summary value read on the next
    ''' line is current and not left over from before the last edit.
    ''' </summary>
    Private Sub UpdateSummary()
        GridView.UpdateTotalSummary()
        TxtTotaldeposit.Value = Deposit.SummaryItem.SummaryValue
    End Sub

    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        ' A zero total leaves nothing to pay, so the payment dialog is not opened.
        If TxtTotaldeposit.Value = 0 Then Exit Sub

        Dim Frm As New Frm_cashmoney
        Frm.TxtDocno.Text = TxtDocno.Text
        Frm.TxtForname.Text = Me.Name
        Frm.TxtDays.DateTime = TxtDays.DateTime
        Frm.TxtTotalremain.Value = TxtTotaldeposit.Value
        ' The mode comes from ChkMode applied to the form caption: "A" maps to Add and any other
        ' result maps to Edit.
        If ChkMode(Me.Text) = "A" Then
            Frm.LbMode.Text = "Add"
        Else
            Frm.LbMode.Text = "Edit"
        End If
        ' The dialog is modal with this form as owner, so this method returns only after it
        ' closes.
        Frm.ShowDialog(Me)
    End Sub

    Private Sub BtnSeekardeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekardeposit.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()
        Dim mySql As String = ""
        Dim ds As DataSet
        Dim i As Integer
        Dim Col As Integer
        Dim mRow As Integer

        Cursor.Current = Cursors.WaitCursor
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

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Excludes rows with an empty Docno and gives the later filters a WHERE clause to
            ' append to with And.
            mySql = "Select * From Ardeposithead Where Docno <> '' "
            ' An empty search box falls back to the TxtBeginday to TxtEndday range, formatted by
            ' SeekDate; any search text replaces the date filter entirely.
            If Trim(TxtSeekardeposit.Text) = "" Then
                mySql = mySql + " And Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
            Else
                ' OleDb uses positional ? markers, so the two parameters added below bind in the
                ' order they are added, not by name; the other providers match @Seek1 and @Seek2
                ' by name.
                If myDatabasetype = 0 Then
                    mySql = mySql + " And (Docno Like ? or Arname Like ?)"
                Else
                    mySql = mySql + " And (Docno Like @Seek1 or Arname Like @Seek2)"
                End If
            End If
            mySql = mySql + " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            If Trim(TxtSeekardeposit.Text) <> "" Then
                ' Wrapping the text in % gives a contains match: searching 12 becomes %12%, which
                ' matches any Docno or Arname holding 12 anywhere.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" + TxtSeekardeposit.Text + "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" + TxtSeekardeposit.Text + "%")
            End If
            ds = New DataSet
            myAdapter.Fill(ds, "Ardeposithead")
            GridControlSeekardeposit.DataSource = ds.Tables("Ardeposithead")
            myConn.Close()
        Catch ex As Exception
            ' On failure the message is shown and the grid keeps its previous data source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on both success and failure, so the wait cursor is always reset.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekardeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekardeposit.Click
        If GridViewSeekardeposit.RowCount > 0 Then
            ' Reads the focused row, so a click loads whichever document has focus.
            TxtDocno.Text = GridViewSeekardeposit.GetFocusedRowCellValue("Docno")
            ShowArdeposit(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only clears the box; the next search then filters by the date range instead.
        TxtSeekardeposit.Text = ""
    End Sub
End Class
