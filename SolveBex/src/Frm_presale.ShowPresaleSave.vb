' Loads one presale document into the form and routes the Save button to adding or editing.
' ShowPresale opens a connection for the provider chosen by myDatabasetype. It reads the header
' row for the document number and current branch, copies each column into its control, then fills
' the grid with the detail lines. The shared fields myConn, myCmd, mySqldr and myAdapter are
' rebuilt on each load. mChkLoop reports whether the load finished. SaveData picks AddData or
' EditData from the mode kept in the form title.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Base.Design
Imports Stimulsoft.Report.Engine
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dialogs
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------
    Private Sub ShowPresale(ByVal SeekDoc As String)
        ' An empty document number returns at once, before mChkLoop is reset.
        If SeekDoc.Length = 0 Then Exit Sub
        ' mChkLoop stays False unless the load runs to the end without an exception, so other code
        ' can tell a failed load.
        mChkLoop = False
        ' Provider choice: 0 is OleDb, 1 is the SQL Server client and 2 is MySQL; the shared
        ' connection and command are replaced on every call.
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
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position with "?", so the names added below are ignored
            ' there, and the order Docno then BranchNo must match the query text.
            Dim docParam As String = If(myDatabasetype = 0, "?", "@Docno")
            Dim branchParam As String = If(myDatabasetype = 0, "?", "@BranchNo")
            mySql = "Select * From Presalehead Where Docno=" & docParam & " And BranchNo=" & branchParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekDoc)
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used, since the header is keyed by document number
            ' and branch.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(Me.mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArtel.Text = mySqldr.Item("Artel")
                TxtArfax.Text = mySqldr.Item("Arfax")

                ' Price type letters map to combo positions A=0 through E=4 and L=5; any other
                ' letter leaves the current selection unchanged.
                If mySqldr.Item("Arpricetype") = "A" Then
                    ComboArpricetype.SelectedIndex = 0
                ElseIf mySqldr.Item("Arpricetype") = "B" Then
                    ComboArpricetype.SelectedIndex = 1
                ElseIf mySqldr.Item("Arpricetype") = "C" Then
                    ComboArpricetype.SelectedIndex = 2
                ElseIf mySqldr.Item("Arpricetype") = "D" Then
                    ComboArpricetype.SelectedIndex = 3
                ElseIf mySqldr.Item("Arpricetype") = "E" Then
                    ComboArpricetype.SelectedIndex = 4
                ElseIf mySqldr.Item("Arpricetype") = "L" Then
                    ComboArpricetype.SelectedIndex = 5
                End If

                If mySqldr.Item("Armember") = "N" Then
                    ComboArmember.SelectedIndex = 0
                ElseIf mySqldr.Item("Armember") = "Y" Then
                    ComboArmember.SelectedIndex = 1
                End If
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                ' The stored codes are one-based, so a Saletype of 1 selects index 0 and a Taxtype
                ' of 2 selects index 1.
                ComboSaletype.SelectedIndex = CInt(mySqldr.Item("Saletype")) - 1
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtSendday.DateTime = mySqldr.Item("Sendday")
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalpromotion.Value = mySqldr.Item("Totalpromotion")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtRefdeposit.Text = mySqldr.Item("Refdeposit")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
                TxtTotalremain.Value = mySqldr.Item("Totalremain")
                TxtCondition1.Text = mySqldr.Item("Condition1")
                TxtCondition2.Text = mySqldr.Item("Condition2")
                TxtComments.Text = mySqldr.Item("Comments")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")
                ' Presalestatus is used directly as a zero-based index, unlike Saletype and
                ' Taxtype.
                ComboPresalestatus.SelectedIndex = mySqldr.Item("Presalestatus")
                ' The reader is closed here so the same open connection is free for the detail
                ' query.
                mySqldr.Close()

                ' Detail lines are filtered by document number only and sorted by Item, so the
                ' grid shows them in line order.
                mySql = "Select * From Presaledetail Where Docno=" & docParam & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                Dim ds As New DataSet
                myAdapter.Fill(ds, "Presaledetail")
                ' The grid is bound to a fresh DataSet table on each load, which replaces any
                ' lines shown before.
                GridControl.DataSource = ds.Tables("Presaledetail")
            End If

            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' On failure the error is shown after the mErrorMsg prefix and the connection is
            ' closed, leaving mChkLoop False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Nothing is saved only when both the add and edit rights are "N"; either right alone lets
        ' the call through.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' The mode is read back from the form title. ShowPresale writes "Edit" there through
        ' SetMode, and only an "A" mode goes to AddData.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
