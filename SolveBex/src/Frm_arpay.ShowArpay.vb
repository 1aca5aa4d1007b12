' Loads one receivable payment document, looked up by its document number, into this form, and
' sends saves to adding or editing. ShowArpay opens a connection of the kind picked by
' myDatabasetype, fills the head fields, then the customer's tax id, branch and account code, then
' binds the detail rows to the grid and loads matching cash rows into myDsCash. mChkLoop is
' cleared at the start and set back only when every step ran without an exception. SaveData reads
' the mode that ShowArpay writes into the form caption.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository


Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    Private Sub ShowArpay(ByVal SeekDoc As String)
        Dim mysql As String
        Dim mydataset As DataSet
        Dim mParam As String

        ' An empty document number loads nothing and leaves mChkLoop unchanged.
        If SeekDoc.Length = 0 Then Exit Sub

        mChkLoop = False

        ' Index 0 is OleDb, 1 is SQL Server and 2 is MySQL, and the same index picks the adapter
        ' type for both grid queries below.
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

        mysql = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'show in data head
            mParam = If(myDatabasetype = 0, "?", "@Docno")
            ' OleDb takes positional ? markers and ignores the parameter name, while the other
            ' providers bind by the name @Docno, so each query here keeps exactly one parameter.
            mysql = "Select * From Arpayhead Where Docno=" & mParam & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader

            End With

            ' Read moves onto the first row and HasRows then tells whether the number matched.
            ' With no match, the fields keep their earlier values and the grid is not rebound.
            mySqldr.Read()
            If mySqldr.HasRows = True Then

                ' The caption carries the mode, and SaveData reads it back through ChkMode.
                Me.Text = SetMode(mFormtext, "Edit")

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

                TxtTotalpaymoney.Value = mySqldr.Item("Totalpaymoney")
                TxtTotalreduceitem.Value = mySqldr.Item("Totalreduceitem")
                TxtTotaltaxcost.Value = mySqldr.Item("Totaltaxcost")
                TxtTotalplusmoney.Value = mySqldr.Item("Totalplusmoney")
                TxtTotalreceivemoney.Value = mySqldr.Item("Totalreceivemoney")

                TxtComments.Text = mySqldr.Item("Comments")

                TxtRefarinvoice.Text = mySqldr.Item("Refarinvoice")

                ' The head reader is closed before the customer query because myCmd reuses the
                ' same open connection for the next reader.
                mySqldr.Close()

                ' Cleared first so that a customer with no View_arcard row leaves mAracc empty
                ' rather than holding the previous document's account.
                mAracc = ""
                'เพิ่มการดึงเลขที่บัญชีมาใส่
                mParam = If(myDatabasetype = 0, "?", "@Arcode")
                mysql = "Select * From View_arcard Where Arcode=" & mParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    ' This uses the customer code just read from the head row, so it has to run
                    ' after TxtArcode is filled.
                    .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                    mySqldr = myCmd.ExecuteReader

                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    TxtTaxid.Text = mySqldr.Item("Artaxid")
                    TxtBranchcode.Text = mySqldr.Item("Arbranchcode")
                    mAracc = mySqldr.Item("Acccode")
                End If

                mySqldr.Close()

                'show in data detail
                mParam = If(myDatabasetype = 0, "?", "@Docno")
                ' Ordering by Item keeps the grid rows in line-item order.
                mysql = "Select * From Arpaydetail Where Docno=" & mParam & " Order By Item"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                End Select

                mydataset = New DataSet

                ' Fill runs on the connection that is already open, which stays open for the cash
                ' query.
                myAdapter.Fill(mydataset, "Arpaydetail")
                GridControl.DataSource = mydataset.Tables("Arpaydetail")
            End If

            ' On the found path the reader was already closed above, so this line matters when no
            ' head row matched.
            mySqldr.Close()
            '==============================================================================================
            'Arcard system bank
            mParam = If(myDatabasetype = 0, "?", "@Refdoc")
            ' The cash lookup runs whether or not a head row was found, so myDsCash is rebuilt on
            ' every call with a non-empty number.
            mysql = "Select * From View_cash Where Refdoc=" & mParam

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", SeekDoc)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", SeekDoc)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", SeekDoc)
            End Select

            myDsCash = New DataSet

            myAdapter.Fill(myDsCash, "View_cash")
            '==============================================================================================

            myConn.Close()
            ' Reached only when all queries succeed. After an error mChkLoop stays False.
            mChkLoop = True

        Catch ex As Exception
            ' mErrorMsg is put in front of the provider's message text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar goes through SaveData so that the rights check applies.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' The save stops only when both add and edit rights are "N". If either one is granted it
        ' goes on, and the mode chosen below is not checked against that particular right.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' Moving the focused row away and back makes the grid post any pending edit in the current
        ' row before the data is saved.
        GridView.MoveLast()
        GridView.MoveFirst()

        ' "A" in the caption means a new document, and any other mode goes to EditData.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
