' Removes the serial-number or lot rows of one item from the form's shared in-memory datasets.
' Each dataset is rebuilt from a fresh query on its table, with a Docno filter on a placeholder
' value, so the new DataSet gets the table's column layout from the database. The connection
' provider is chosen by mydatabasetype. Every row whose Item differs from the given one is copied
' across, and then the shared dataset is replaced. A stock-code button handler opens a search
' dialog and passes what it leaves in shared parameter strings to ShowStcode.
Imports SolveBex.myModule
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Public Sub SetdsNew(ByVal mItems As Integer, ByVal mType As String)
        ' Both tables must exist because And evaluates both sides. The method goes on if either
        ' table has rows, so mType "Y" with an empty SN table still swaps in a new, empty SN
        ' dataset.
        If myDsRecvOtherSN.Tables("mySN").Rows.Count = 0 And _
                        myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count = 0 Then
            Exit Sub
        End If
        ' Values 0, 1 and 2 map to OleDb, SQL Server and MySQL. Any other value leaves whatever
        ' connection myconn already held.
        Select Case mydatabasetype
            Case 0
                myconn = New OleDbConnection
            Case 1
                myconn = New SqlConnection
            Case 2
                myconn = New MySqlConnection
        End Select
        Dim mSql As String = ""
        Try
            With myconn
                ' ConnectionString cannot be changed on an open connection, so a reused open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' "Y" rebuilds the serial-number dataset and "F" rebuilds the lot dataset. Any other
            ' value only opens and closes the connection.
            If mType = "Y" Then
                mSql = "Select * From RecvotherSN Where Docno = 'XXXXBLANKXXXX' "
                Select Case mydatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myconn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSql, myconn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myconn)
                End Select
                Dim dsTmp As New DataSet
                ' Fill creates the table under the name "mySN", which the rest of the form uses.
                myAdapter.Fill(dsTmp, "mySN")
                Dim I As Integer
                Dim nRow As DataRow
                For I = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                    ' For example, items 1, 2, 2, 3 with mItems = 2 leave items 1 and 3. The
                    ' remaining items are not renumbered, and only Item, SN and SNLocation are
                    ' carried over.
                    If mItems <> myDsRecvOtherSN.Tables("mySN").Rows(I)("Item") Then
                        nRow = dsTmp.Tables("mySN").NewRow
                        nRow("Item") = myDsRecvOtherSN.Tables("mySN").Rows(I)("Item")
                        nRow("SN") = myDsRecvOtherSN.Tables("mySN").Rows(I)("SN")
                        nRow("SNLocation") = myDsRecvOtherSN.Tables("mySN").Rows(I)("SNLocation")
                        dsTmp.Tables("mySN").Rows.Add(nRow)
                    End If
                Next
                ' This swaps the reference only, so anything still bound to the old DataSet keeps
                ' showing the removed rows until it is rebound.
                myDsRecvOtherSN = dsTmp
            End If
            If mType = "F" Then
                mSql = "Select * From Recvotherlotno Where Docno = 'XXXXBLANKXXXX' "
                Select Case mydatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myconn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSql, myconn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myconn)
                End Select
                Dim dsTmp As New DataSet
                myAdapter.Fill(dsTmp, "Recvotherlotno")
                Dim J As Integer
                Dim nRowL As DataRow
                ' The lot rows are filtered the same way. Only the listed columns are copied, and
                ' any other column takes its default in the new row.
                For J = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                    If mItems <> myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Item") Then
                        nRowL = dsTmp.Tables("Recvotherlotno").NewRow
                        nRowL("Item") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Item")
                        nRowL("Stcode") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Stcode")
                        nRowL("Lotno") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotno")
                        nRowL("Lotlocation") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotlocation")
                        nRowL("Lotquan") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotquan")
                        nRowL("Lotcost") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotcost")
                        nRowL("Lotsumcost") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotsumcost")
                        nRowL("Lotreducemoney") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotreducemoney")
                        nRowL("Lotamountcost") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Lotamountcost")
                        nRowL("Expdate") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(J)("Expdate")
                        dsTmp.Tables("Recvotherlotno").Rows.Add(nRowL)
                    End If
                Next
                myDsRecvOtherLot = dsTmp
            End If
            myconn.Close()
        Catch ex As Exception
            ' Errors are shown and not rethrown. A failure before the assignment leaves the shared
            ' dataset as it was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Close runs again here so that the error path also releases the connection. Closing
            ' an already closed connection is allowed.
            myconn.Close()
        End Try
    End Sub
    Private Sub RpStcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim Fsk As New Frm_seekstcode
        ' "ORG" places the dialog at the stored screen coordinates, while "FHD" centres it.
        If myFormSize = "ORG" Then
            Fsk.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Fsk.StartPosition = FormStartPosition.CenterScreen
        End If
        Fsk.ShowDialog(Me)
        Fsk.Dispose()
        ' The dialog reports its choice through the shared strings. A non-empty B takes precedence
        ' over A.
        If Trim(myFormParameterStrA).Length > 0 Then
            If Trim(myFormParameterStrB).Length > 0 Then
                myFormParameterStrA = myFormParameterStrB
            End If
            ShowStcode(myFormParameterStrA, 1)
            ' The strings are cleared so that the next dialog or form does not pick up this
            ' choice.
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
        Me.KeyPreview = False
    End Sub
End Class
