' Removes one item's rows from the form's serial-number or lot datasets, and handles the
' stock-code lookup button on the grid. SetdsNew opens a connection of the type chosen by
' myDatabasetype and fills a fresh DataSet from SaleSN or Setlotno to get the table's columns. It
' then copies across every row whose Item differs from mItems and replaces the shared dataset with
' the result. The button handler reads the lookup dialog's choice from the shared
' myFormParameterStrA/B fields and clears them after use.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Stimulsoft.Report
Imports System.Text.UnicodeEncoding
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mType "Y" rebuilds myDataset's mySN table and mType "F" rebuilds myDsStLot's Setlotno table;
    ''' any other value only opens and closes the connection.
    ''' </summary>
    Sub SetdsNew(ByVal mItems As Integer, ByVal mType As String)
        Dim mRow As DataRow
        Dim mSQL As String
        Dim X As Integer
        Dim Y As Integer
        Dim dsA As DataSet
        Dim dsB As DataSet
        ' Exits only when both tables are empty, so one empty table still goes through its rebuild
        ' and comes out holding just the rows the fill returned.
        If myDataset.Tables("mySN").Rows.Count = 0 And _
            myDsStLot.Tables("Setlotno").Rows.Count = 0 Then
            Exit Sub
        End If
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; the same code picks the adapter type below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        mSQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = mystrConn
                .Open()
            End With
            If mType = "Y" Then
                ' The placeholder Docno filter means the fill is used for the SaleSN column
                ' layout, and the kept rows are added to that table.
                mSQL = "Select * From SaleSN Where Docno = 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                dsA = New DataSet
                myAdapter.Fill(dsA, "mySN")
                For Y = 0 To myDataset.Tables("mySN").Rows.Count - 1
                    ' Rows are dropped by value and the kept Item numbers are not renumbered, e.g.
                    ' items 1, 2, 3 with mItems 2 leave items 1 and 3.
                    If mItems <> myDataset.Tables("mySN").Rows(Y).Item("Item") Then
                        mRow = dsA.Tables("mySN").NewRow
                        mRow.Item("Item") = myDataset.Tables("mySN").Rows(Y).Item("Item")
                        mRow.Item("SN") = myDataset.Tables("mySN").Rows(Y).Item("SN")
                        mRow.Item("SNLocation") = myDataset.Tables("mySN").Rows(Y).Item("SNLocation")
                        dsA.Tables("mySN").Rows.Add(mRow)
                    End If
                Next
                ' The whole DataSet is replaced, so any other table myDataset held is not carried
                ' over.
                myDataset = dsA
            End If
            If mType = "F" Then
                mSQL = "Select * From Setlotno Where Docno = 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                dsB = New DataSet
                myAdapter.Fill(dsB, "Setlotno")
                For X = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                    ' Every row whose Item equals mItems is skipped, so duplicates of that item
                    ' all go at once.
                    If mItems <> myDsStLot.Tables("Setlotno").Rows(X).Item("Item") Then
                        mRow = dsB.Tables("Setlotno").NewRow
                        mRow.Item("Item") = myDsStLot.Tables("Setlotno").Rows(X).Item("Item")
                        mRow.Item("Stcode") = myDsStLot.Tables("Setlotno").Rows(X).Item("Stcode")
                        mRow.Item("Lotno") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotno")
                        mRow.Item("Lotlocation") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotlocation")
                        mRow.Item("Lotquan") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotquan")
                        mRow.Item("Lotcost") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotcost")
                        mRow.Item("Lotsumcost") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotsumcost")
                        mRow.Item("Lotamountcost") = myDsStLot.Tables("Setlotno").Rows(X).Item("Lotamountcost")
                        dsB.Tables("Setlotno").Rows.Add(mRow)
                    End If
                Next
                ' As with mySN, myDsStLot now holds only the rebuilt Setlotno table.
                myDsStLot = dsB
            End If
            myConn.Close()
        Catch ex As Exception
            ' A failed open, fill or column copy is reported to the user and not rethrown, and the
            ' shared dataset is left as it was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub RpStcode_ButtonClick(ByVal sender As Object, _
    ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim BarBut As New Frm_seekstcode
        If myFormSize = "ORG" Then BarBut.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then BarBut.StartPosition = FormStartPosition.CenterScreen
        ' The dialog hands back its selection through myFormParameterStrA and, when set, the
        ' preferred value in myFormParameterStrB.
        BarBut.ShowDialog(Me)
        BarBut.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            If Trim(myFormParameterStrB).Length > 0 Then
                ' A non-blank B overrides A, so ShowStcode receives B whenever the dialog filled
                ' it.
                myFormParameterStrA = myFormParameterStrB
            End If
            ShowStcode(myFormParameterStrA)
            ' Both fields are cleared so the next lookup does not reuse this selection.
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
        KeyPreview = False
    End Sub
End Class
