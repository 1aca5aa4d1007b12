' Loads one customer deposit document into the form for editing and routes the Save button to add
' or edit logic. ShowArdeposit opens a connection of the provider chosen by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL). It then reads the header row into the text controls, binds the
' detail rows to the grid, and fills myDsCash with cash records linked to the document. The
' add/edit mode is carried in the window title: SetMode writes it and SaveData reads it back
' through ChkMode.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System

Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

#Region "LoadData"
    ''' <summary>
    ''' An empty document number returns at once without opening any connection.
    ''' </summary>
    Private Sub ShowArdeposit(ByVal SeekCode As String)
        Dim dtsql5 As DataSet
        Dim Sql5 As String = ""
        Dim drSql As OleDbDataReader
        Dim drsqlServer As SqlDataReader
        Dim dtmysql As MySqlDataReader
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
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
        Try
            With myConn
                ' The connection string can only be changed on a closed connection, so an open one
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'Read Header
            Sql5 = "Select * From Ardeposithead Where Docno=" & If(myDatabasetype = 0, "?", "@Docno")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql5
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' When no header row matches, nothing is filled and the title keeps its current
                ' mode, so the controls keep whatever they already held.
                .Read()
                If .HasRows = True Then
                    ' Switching the title to Edit makes a later Save go to EditData instead of
                    ' AddData.
                    Me.Text = SetMode(mFormtext, "Edit")
                    TxtDocno.Text = .Item("Docno")
                    ' A null date or total in the header row raises an exception here, and the Catch
                    ' reports it with the remaining fields left unfilled.
                    TxtDays.DateTime = .Item("Days")
                    TxtTimes.Text = .Item("Times").ToString()
                    TxtArcode.Text = .Item("Arcode").ToString()
                    TxtArtitle.Text = .Item("Artitle").ToString()
                    TxtArname.Text = .Item("Arname").ToString()
                    TxtAraddr1.Text = .Item("Araddr1").ToString()
                    TxtAraddr2.Text = .Item("Araddr2").ToString()
                    TxtAremail.Text = .Item("Aremail").ToString()
                    TxtArtel.Text = .Item("Artel").ToString()
                    TxtArfax.Text = .Item("Arfax").ToString()
                    TxtTotaldeposit.Value = .Item("Totaldeposit")
                    TxtComments.Text = .Item("Comments").ToString()
                    ' The reader is closed before the adapters reuse myConn, because that
                    ' connection cannot run another command while a data reader is still open on
                    ' it.
                    .Close()
                    'read Detail
                    Sql5 = "Select * From Ardepositdetail Where Docno= " & If(myDatabasetype = 0, "?", "@Docno") & " Order By Item"
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand() = New OleDbCommand(Sql5, myConn)
                        Case 1
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand() = New SqlCommand(Sql5, myConn)
                        Case 2
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand() = New MySqlCommand(Sql5, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekCode)
                    dtsql5 = New DataSet
                    myAdapter.Fill(dtsql5, "Ardepositdetail")
                    ' The grid is bound directly to the filled table, so grid edits change this
                    ' DataTable.
                    GridControl.DataSource = dtsql5.Tables("Ardepositdetail")


                    'CheckMoneyDeposit
                    Sql5 = "Select * From View_cash Where Refdoc=" & If(myDatabasetype = 0, "?", "@Refdoc") & " And Srcdoc=" & If(myDatabasetype = 0, "?", "@Srcdoc") & " "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand() = New OleDbCommand(Sql5, myConn)
                        Case 1
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand() = New SqlCommand(Sql5, myConn)
                        Case 2
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand() = New MySqlCommand(Sql5, myConn)
                    End Select
                    ' For OleDb these two parameters must be added in the same order as the two
                    ' "?" marks, because names are ignored there.
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", SeekCode)
                    ' The form's Name is the source-document key, so renaming the form changes
                    ' which cash rows are found.
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Srcdoc", Me.Name)
                    myDsCash = New DataSet
                    myAdapter.Fill(myDsCash, "View_cash")

                End If
            End With
            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a null header field, is shown with the mErrorMsg prefix, and
            ' the connection is closed here because the Close in the Try was skipped.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Use in Both"
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Saving is refused only when the user has neither add nor edit rights; which right
        ' applies is not checked here.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        ' The mode letter comes from the window title, which ShowArdeposit sets to Edit after a
        ' successful load.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
#End Region

End Class
