' Lets the user pick a stock-count entry for the focused grid row through a lookup dialog, then
' refreshes that row from View_stcode and recalculates its quantity, cost, amount and tax. After
' the dialog closes, a non-blank myFormParameterStrA is read as the chosen item number and passed
' to ShowStcount. ShowStcount builds its connection and command from myDatabasetype and myStrConn.
' The save toolbar button goes to SaveData, which sends the call to AddData or EditData based on
' the form caption.
Imports System.Data.SqlClient
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' This handler runs on RpUsecount's button click. It passes the focused row's Stcode and Stdes
    ''' to the dialog before showing it modally.
    ''' </summary>
    Private Sub RpStcount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUsecount.ButtonClick
        Dim FrmStcode As New Frm_seekstcount
        ' With "ORG" the dialog opens at the stored screen coordinates, and with "FHD" it is
        ' centred. Any other value leaves the default position.
        If myFormSize = "ORG" Then
            FrmStcode.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            FrmStcode.StartPosition = FormStartPosition.CenterScreen
        End If
        FrmStcode.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        FrmStcode.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        FrmStcode.ShowDialog(Me)
        FrmStcode.Dispose()

        ' A blank value after trimming means no item was chosen, so the row is left unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowStcount(myFormParameterStrA)
        End If
        KeyPreview = False
    End Sub

    Private Sub ShowStcount(ByVal SeekCode As String)
        Dim StrSql As String = ""


        ' mChkLoop stays False until the read and recalculation finish, so it is still False after
        ' an exception.
        mChkLoop = False
        Select Case myDatabasetype

            Case 0
                myConn = New Data.OleDb.OleDbConnection
                myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb takes positional "?" markers and the other providers take "@Stcode". The one
            ' parameter added below fills either form.
            StrSql = "Select * From View_stcode Where Stcode =" & If(myDatabasetype = 0, "?", "@Stcode") & " "
            ' SeekCode goes through CInt, so "3" becomes "And Stitem =3". A non-numeric value
            ' throws, and the Catch block shows the error.
            StrSql &= " And Stitem =" & CInt(SeekCode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                Dim StcodeParam As Object = .CreateParameter()
                StcodeParam.ParameterName = "@Stcode"
                StcodeParam.Value = "" & GridView.GetFocusedRowCellValue("Stcode")
                .Parameters.Add(StcodeParam)
            End With
            mySqldr = myCmd.ExecuteReader()
            With mySqldr
                ' Only the first matching record is used. When nothing matches, the row is not
                ' touched.
                .Read()
                If .HasRows = True Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                    ' Stquan is Stcut times the row's Quan, so Stcut 12 and Quan 5 give 60.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * GridView.GetFocusedRowCellValue("Quan"))
                    ' Only "N" selects CalcCost; any other value uses CalcCostStockTotal.
                    If myCalcStockTotal = "N" Then
                        CalcCost(GridView.GetFocusedRowCellValue("Stcode"), mySqldr.Item("Stcut"), GridView.GetFocusedRowCellValue("Costtype"))
                    Else
                        CalcCostStockTotal(GridView.GetFocusedRowCellValue("Stcode"), mySqldr.Item("Stcut"), GridView.GetFocusedRowCellValue("Costtype"))
                    End If

                    CalcAmount()
                    CalcTax()
                End If
                .Close()
            End With

            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub


    Private Sub SaveData()

        ' Saving is skipped only when both add and edit rights are "N".
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' ChkMode reads the form caption. "A" adds, and any other result edits.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If

    End Sub

End Class
