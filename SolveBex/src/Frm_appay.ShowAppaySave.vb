' Loads one document by number into the form and saves it through the add or edit path. ShowAppay
' opens one connection whose provider is picked by myDatabasetype. Over it, ShowAppay reads the
' Appayhead row into the controls, looks up View_apcard by that row's Apcode, binds the
' Appaydetail rows to the grid, and fills myDsCash from View_cash. mChkLoop becomes True only
' after all of these steps succeed. SaveData relies on the "Edit" mode that ShowAppay writes into
' the form title to pick EditData over AddData.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    Private Function ParamName(ByVal Name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & Name
    End Function

    Private Sub ShowAppay(ByVal SeekDoc As String)
        Dim sql As String = ""
        Dim sqlDt As DataSet

        Dim sqlDr As OleDbDataReader
        Dim sqlDr2 As SqlDataReader
        Dim mysqlDr2 As MySqlDataReader

        ' An empty number returns at once and leaves mChkLoop at its previous value.
        If SeekDoc.Length = 0 Then Exit Sub

        ' Cleared first so that any early exception leaves mChkLoop False for callers.
        mChkLoop = False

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

        sql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            sql = "Select * From Appayhead Where Docno=" & ParamName("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned any row, whatever Read found. With no
            ' header row, the form's mode, grid and supplier fields stay as they were, but the
            ' cash rows are still loaded.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' Putting "Edit" into the title is what later makes SaveData call EditData instead
                ' of AddData.
                Me.Text = SetMode(mFormtext, "Edit")
                With mySqldr
                    ' Optional text columns are read with ToString, so a NULL there shows as empty;
                    ' a NULL in the other columns comes back as DBNull, which cannot convert to these
                    ' controls' types; the exception is caught below and mChkLoop stays False.
                    TxtDocno.Text = .Item("Docno")
                    TxtDays.DateTime = .Item("Days")
                    TxtTimes.Text = .Item("Times")
                    TxtApcode.Text = .Item("Apcode")
                    TxtAptitle.Text = .Item("Aptitle").ToString()
                    TxtApname.Text = .Item("Apname").ToString()
                    TxtApaddr1.Text = .Item("Apaddr1").ToString()
                    TxtApaddr2.Text = .Item("Apaddr2").ToString()
                    TxtApemail.Text = .Item("Apemail").ToString()
                    TxtAptel.Text = .Item("Aptel").ToString()
                    TxtApfax.Text = .Item("Apfax").ToString()
                    TxtTotalpaymoney.Value = .Item("Totalpaymoney")
                    TxtTotalreduceitem.Value = .Item("Totalreduceitem")
                    TxtTotaltaxcost.Value = .Item("Totaltaxcost")
                    TxtTotalplusmoney.Value = .Item("Totalplusmoney")
                    TxtTotalnetpay.Value = .Item("TotalNetpay")
                    TxtComments.Text = .Item("Comments").ToString()
                    ' The reader must be closed before the next command runs on the same
                    ' connection, because these providers allow only one open reader per
                    ' connection.
                    .Close()
                End With

                ' Reset so that mApacc stays empty when the supplier has no View_apcard row.
                mApacc = ""
                sql = "Select * From View_apcard Where Apcode=" & ParamName("Apcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apcode", TxtApcode.Text)
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        ' A DBNull in these card columns throws here and sends control to the
                        ' Catch block.
                        TxtTaxid.Text = .Item("Aptaxid")
                        TxtBranchcode.Text = .Item("Apbranchcode")
                        mApacc = .Item("Acccode")
                    End If
                    .Close()
                End With

                'Show Detail
                sql = "Select * From Appaydetail Where Docno=" & ParamName("Docno") & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
                End Select
                ' The adapter's command has only this one parameter, so positional OleDb binding
                ' and named binding give the same result.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                sqlDt = New DataSet
                myAdapter.Fill(sqlDt, "Appaydetail")

                GridControl.DataSource = sqlDt.Tables("Appaydetail")
            End If

            ' When the header row was found, this reader is already closed, and a second Close is
            ' harmless.
            mySqldr.Close()

            'Show Cash
            sql = "Select * From View_cash Where Refdoc=" & ParamName("Refdoc")
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", SeekDoc)
            ' Loaded for every non-empty number, even when no header row exists.
            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()

            mChkLoop = True
        Catch ex As Exception
            ' Any failure ends the load here, so mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Save does nothing only when both rights are "N". If either is allowed, the chosen path
        ' runs whichever it is.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' Moving the focused row away and back makes the grid post any cell still being edited to
        ' its data source before the save reads it.
        GridView.MoveLast()
        GridView.MoveFirst()
        ' ChkMode takes the mode from the title. "A" adds a new document, and any other result
        ' edits the existing one.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
