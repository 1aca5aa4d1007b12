' Loads stock items with one chosen price column into the grid, using the ADO.NET provider
' selected by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL). SetStcode opens myConn with
' myStrConn, builds a query on View_stcode whose price column follows ComboPricetype, and fills a
' DataSet. It then resets the quantity and price-type cells on every row before binding the table
' to GridControl. The toolbar handlers only pass a mode letter to PrintData.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

    Private Sub SetStcode()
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
        Dim Ds As DataSet
        Dim i As Integer
        Dim mQuery As String = ""

        Try
            With myConn
                ' ConnectionString can only be set while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mQuery = "Select Stcode,Barcodeitem,Stdes,Usecount, "
            If ComboPricetype.SelectedIndex = 0 Then
                mQuery = mQuery & "PriceA As Price"
            ElseIf ComboPricetype.SelectedIndex = 1 Then
                mQuery = mQuery & "PriceB As Price"
            ElseIf ComboPricetype.SelectedIndex = 2 Then
                mQuery = mQuery & "PriceC As Price"
            ElseIf ComboPricetype.SelectedIndex = 3 Then
                mQuery = mQuery & "PriceD As Price"
            ElseIf ComboPricetype.SelectedIndex = 4 Then
                mQuery = mQuery & "PriceE As Price"
            Else
                ' With no price type selected, the trailing comma is dropped and no Price column
                ' is returned; the next line's leading comma keeps the SQL valid, giving "Select
                ' Stcode,Barcodeitem,Stdes,Usecount ,Minquan As Quan,...".
                mQuery = mQuery.TrimEnd(" "c, ","c)
            End If
            mQuery = mQuery & " ,Minquan As Quan,Cuttype As Pricetype"
            mQuery = mQuery & " From View_stcode "
            mQuery = mQuery & " Order by Stcode,Stitem "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mQuery, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mQuery, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mQuery, CType(myConn, MySqlConnection))
            End Select

            Ds = New DataSet
            myAdapter.Fill(Ds, "View_stcode")

            ' Every row's Quan is overwritten with 1 whatever Minquan held, and Pricetype is set
            ' to the combo's displayed text.
            For i = 0 To Ds.Tables("View_stcode").Rows.Count - 1
                Ds.Tables("View_stcode").Rows.Item(i)("Quan") = 1.0
                Ds.Tables("View_stcode").Rows.Item(i)("Pricetype") = ComboPricetype.Text
            Next
            GridControl.DataSource = Ds.Tables("View_stcode")
            myConn.Close()

        Catch ex As Exception
            ' On failure the grid keeps whatever data source it had before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The Print button passes "P" and the Design button passes "D".
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
End Class
