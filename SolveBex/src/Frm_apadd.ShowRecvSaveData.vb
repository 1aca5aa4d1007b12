' Loads a goods-receipt document into this form so its lines can seed a new Apadd record, and
' sends the Save toolbar action to add or edit. ShowRecv first refuses a receipt that an Apaddhead
' row already references. It then fills the header controls from Recvhead, copies the Recvdetail
' lines into an Apadddetail-shaped table that is bound to the grid, and calls CalcTax. It builds
' provider-specific objects from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and shares the
' form-level myConn, myCmd, mySqldr and myAdapter with the rest of the class.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the form from the receipt numbered SeekDoc; an empty SeekDoc returns at once
    ''' without opening a connection or touching mChkLoop.
    ''' </summary>
    Private Sub ShowRecv(ByVal SeekDoc As String)
        Dim mDsmaster As DataSet
        Dim mDsdetail As DataSet
        Dim mSqlstr As String
        Dim mDareader As OleDbDataReader
        Dim mDrareader As SqlClient.SqlDataReader
        Dim mDmreader As MySql.Data.MySqlClient.MySqlDataReader
        Dim mDrdetail As DataRow
        Dim I As Integer

        If SeekDoc.Length = 0 Then
            Return
        End If

        ' mChkLoop stays False for the whole load, and the Finally block sets it back to True on
        ' success, early return or error alike.
        mChkLoop = False
        ' New connection and command objects are created on every call, so no state from an
        ' earlier query carries over.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            'Read Check Docno In Apadd
            mSqlstr = "Select * From Apaddhead Where Recvdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                ' The parameter is cleared right after executing so the same myCmd can take a
                ' fresh @Docno for the next query.
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' HasRows is true whenever the result has any row, whether or not Read advanced. So
            ' any existing Apaddhead row for this receipt shows the warning and ends the load, and
            ' Finally still runs.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.close()
                myConn.close()
                Return
            End If
            mySqldr.close()

            mSqlstr = "Select * From Recvhead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each value is assigned straight from the reader, so a DBNull in any of these
                ' columns raises a cast error that the Catch block reports, leaving the form
                ' partly filled.
                TxtRecvdoc.Text = mySqldr.Item("Docno")
                TxtPodoc.Text = mySqldr.Item("Podoc")
                TxtRecvday.DateTime = mySqldr.Item("Days")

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

                ' The stored codes are 1-based and the combo indexes are 0-based: Buytype 1
                ' selects index 0 and Buytype 2 selects index 1.
                ComboBuytype.SelectedIndex = CInt(mySqldr.Item("Buytype")) - 1
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1

                ' The receipt's Totaltrade is kept as the old amount, and TxtTotalnovat is zeroed
                ' so that CalcTax starts from no new total.
                TxtOldmoney.Value = mySqldr.Item("Totaltrade")

                TxtComments.Text = mySqldr.Item("Comments")

                TxtTotalnovat.Value = 0
                ' The reader must be closed before the adapters below reuse the same open
                ' connection.
                mySqldr.Close()

                'LOAD FROM recvdetail
                mSqlstr = "Select Recvdetail.*,Quan As Netstock,Cost As Oldcost From Recvdetail Where Docno=@Docno"

                ' The receipt query aliases Quan as Netstock and Cost as Oldcost, so the source
                ' rows also expose those names.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                mDsmaster = New DataSet
                myAdapter.Fill(mDsmaster, "Recvdetail")

                ' This query supplies a table with Apadddetail's columns plus Netstock and
                ' Oldcost. The copied receipt lines are appended to it rather than loaded from
                ' Apadddetail.
                mSqlstr = "Select Apadddetail.*,Quan As Netstock,Cost As Oldcost  From Apadddetail Where Docno='Blank'"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mDsdetail = New DataSet
                myAdapter.Fill(mDsdetail, "Apadddetail")

                'Copy From mDsmaster.Tables("recvdetail")
                For I = 0 To mDsmaster.Tables("Recvdetail").Rows.Count - 1
                    ' Stock identity and setup fields are copied as they are. The receipt's
                    ' quantity, cost and line total move into the Old* columns, and the new
                    ' amounts start at zero. For example, a line with Quan 10, Cost 5 and Sumcost
                    ' 50 becomes Oldquan 10, Cost 5, Oldcost 5, Oldsumcost 50, Quan 0 and Sumcost
                    ' 0.
                    mDrdetail = mDsdetail.Tables("Apadddetail").NewRow
                    mDrdetail.Item("Item") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Item")
                    mDrdetail.Item("Stcode") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stcode")
                    mDrdetail.Item("Stdes") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stdes")
                    mDrdetail.Item("Stgroupcode") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stgroupcode")
                    mDrdetail.Item("Stitem") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stitem")
                    mDrdetail.Item("Usecount") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Usecount")
                    mDrdetail.Item("Stcut") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stcut")
                    mDrdetail.Item("Locationcode") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Locationcode")
                    mDrdetail.Item("Cuttype") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Cuttype")
                    mDrdetail.Item("Costtype") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Costtype")
                    mDrdetail.Item("Stminus") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Stminus")
                    mDrdetail.Item("SNtype") = mDsmaster.Tables("Recvdetail").Rows(I).Item("SNtype")
                    mDrdetail.Item("SNshow") = mDsmaster.Tables("Recvdetail").Rows(I).Item("SNshow")
                    mDrdetail.Item("Oldquan") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Quan")
                    mDrdetail.Item("Quan") = 0.0
                    mDrdetail.Item("Stquan") = 0.0
                    mDrdetail.Item("Cost") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Cost")
                    mDrdetail.Item("Oldcost") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Oldcost")
                    mDrdetail.Item("Oldsumcost") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Sumcost") 'oldsumcost
                    mDrdetail.Item("Sumcost") = 0.0
                    mDrdetail.Item("Reduceitempercent") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Reduceitempercent")
                    mDrdetail.Item("Reduceitemmoney") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Reduceitemmoney")
                    mDrdetail.Item("Vatcalc") = mDsmaster.Tables("Recvdetail").Rows(I).Item("Vatcalc")
                    mDrdetail.Item("Amount") = 0.0
                    mDrdetail.Item("Netstock") = 0.0
                    ' Rows are added to the table in receipt order, so each new row carries the
                    ' source Item value unchanged.
                    mDsdetail.Tables("Apadddetail").Rows.Add(mDrdetail)

                Next
                ' The grid is rebound only when the receipt header was found; otherwise it keeps
                ' whatever it showed before.
                GridControl.DataSource = mDsdetail.Tables("Apadddetail")
            End If

            ' When no Recvhead row matched, the reader from that query is still open at this
            ' point, and this Close releases it.
            mySqldr.Close()
            myConn.Close()

            ' CalcTax runs after every load that gets past the duplicate check, including one
            ' where no receipt header matched.
            CalcTax()

        Catch ex As Exception
            ' The message shows mErrorMsg followed by the exception text, and the connection is
            ' closed here and again in Finally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the Save toolbar button only hands off to SaveData, which holds the permission
    ''' check and the add-or-edit choice.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Saving stops only when both mCanadd and mCanedit are "N"; if either is allowed, the mode
    ''' taken from ChkMode on the form caption decides the path. "A" calls AddData, and any other
    ''' result calls EditData.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then
            Return
        End If

        'Check Status Add / Edit
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
