' Fills in and recalculates the lines and header of a purchase-reduction document shown in a
' DevExpress grid view. Each data routine builds a connection and command for the engine chosen by
' myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL), opens it with myStrConn, runs one parameterised
' query and writes the matching values into the grid's focused row or a header control. Button
' handlers open helper dialogs and then read results back from the shared myFormParameterStr
' fields. mChkLoop is cleared while ShowStcount runs and set back in its Finally block, and
' ComboBuytype_SelectedIndexChanged does nothing while it is False.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only SeekCode's length is checked; the query itself uses the focused row's Stcode and the
    ''' numeric value of myFormParameterStrA as Stitem.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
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
        Dim mQuanAll, mStcut As Decimal
        mQuanAll = 0
        Dim mStcode As String
        mStcut = 0
        Dim mSql As String
        Dim sqldrfix As OleDbDataReader
        Dim sqldr As SqlDataReader
        Dim sqldrmy As MySqlDataReader
        Dim mCostType As String
        Try
            If SeekCode.Length > 0 Then
            Else
                Exit Sub
            End If
            ' Cleared here and restored in Finally, so the buy-type handler exits early during
            ' this lookup, even when the lookup fails.
            mChkLoop = False
            With myConn
                ' Each handler creates a new myConn, so this Close only matters if the shared
                ' object is already open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCostType = ""
            mStcode = GridView.GetFocusedRowCellValue("Stcode")
            ' OleDb binds "?" markers by position, so for type 0 the two parameters must be added
            ' in the same order as Stcode and Stitem appear in the SQL; the names only matter for
            ' the @ providers.
            mSql = "Select * From Stcodecount Where Stcode =" & If(myDatabasetype = 0, "?", "@Stcode")
            mSql = mSql & " And Stitem =" & If(myDatabasetype = 0, "?", "@Stitem")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                Dim mPrm As Object = .CreateParameter()
                mPrm.ParameterName = "@Stcode"
                mPrm.Value = If(mStcode, "")
                .Parameters.Add(mPrm)
                mPrm = .CreateParameter()
                mPrm.ParameterName = "@Stitem"
                ' Val turns a blank or non-numeric string into 0.
                mPrm.Value = Val(myFormParameterStrA)
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            mQuanAll = CDec(GridView.GetFocusedRowCellValue("Quan"))
            ' Read moves to the first row; when nothing matches, HasRows is False and the row's
            ' unit fields stay as they were.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Stquan is the unit count times the line quantity, e.g. Stcut 12 and Quan 3 give
                ' 36.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mQuanAll)
                ' If no row matched, mStcut stays 0 and CalcCost receives 0.
                mStcut = CDec(mySqldr.Item("Stcut"))
            End If
            mySqldr.Close()
            mCostType = GridView.GetFocusedRowCellValue("Costtype")
            ' The cost, amount and tax are recalculated in this order whether or not a count row
            ' was found.
            CalcCost(mStcode, mStcut, mCostType)
            CalcAmount()
            CalcTax()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens while the focused row's Locationcode is empty.
    ''' </summary>
    Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        Dim myfrm As Frm_seekstlocation
        If GridView.GetFocusedRowCellValue("Locationcode") = "" Then
        Else
            myfrm = New Frm_seekstlocation
            With myfrm
                .TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
                .TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
                .TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
                ' The dialog is seeded with the focused row's item, description, usage count and
                ' unit count.
                .mStcut = GridView.GetFocusedRowCellValue("Stcut")
                .ShowDialog(Me)
                .Dispose()
                ' myFormParameterStrA is read after the dialog is disposed; a non-blank value is
                ' checked against the Locationcode table before it is written to the row.
                If Trim(myFormParameterStrA).Length > 0 Then
                    ShowLocationcode(myFormParameterStrA)
                End If
                Me.KeyPreview = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes the code into the focused row only when the table has a matching row, so an unknown
    ''' code leaves the cell unchanged.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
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
        Dim mSql As String
        Dim sqldrfix As OleDbDataReader
        Dim sqldr As SqlDataReader
        Dim sqldrmy As MySqlDataReader
        Try
            If SeekCode.Length > 0 Then
            Else
                Exit Sub
            End If
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Locationcode Where Locationcode=" & If(myDatabasetype = 0, "?", "@Locationcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                Dim mPrm As Object = .CreateParameter()
                mPrm.ParameterName = "@Locationcode"
                mPrm.Value = SeekCode
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the discount calculator with the line's current discount and writes the result back as
    ''' both a money amount and a percent.
    ''' </summary>
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim myfrm As New Frm_calcreduce
        With myfrm
            .Location = New Point(159, 101)
            ' A positive percent takes precedence; myFormParameterStrC tells the calculator which
            ' form the value in Calc is in, "%" or "$".
            If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
                .Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
                myFormParameterStrC = "%"
            Else
                .Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
                myFormParameterStrC = "$"
            End If
            ' The base amount is cost times quantity, e.g. Cost 50 and Quan 4 give 200.
            .TxtAmount.Value = GridView.GetFocusedRowCellValue("Cost") * GridView.GetFocusedRowCellValue("Quan")
            .ShowDialog(Me)
            ' An empty myFormParameterStrA after the dialog leaves both discount cells unchanged.
            If myFormParameterStrA.Length > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
            End If
            Me.KeyPreview = False

        End With
        myfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Changing the tax type only reruns the tax calculation.
    ''' </summary>
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalcTax()
    End Sub

    ''' <summary>
    ''' Sets the due date TxtDateline from the buy type: index 1 adds the supplier's credit days,
    ''' any other index uses the document date.
    ''' </summary>
    Private Sub ComboBuytype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ds As DataSet
        Dim mSql As String
        Dim sqldrfix As OleDbDataReader
        Dim sqldr As SqlDataReader
        Dim sqldrmy As MySqlDataReader
        ' Skipped while ShowStcount is running, because that routine clears mChkLoop.
        If mChkLoop = False Then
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
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If ComboBuytype.SelectedIndex = 1 Then
                mSql = "Select * From Apcode Where Apcode=" & If(myDatabasetype = 0, "?", "@Apcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    Dim mPrm As Object = .CreateParameter()
                    mPrm.ParameterName = "@Apcode"
                    mPrm.Value = TxtApcode.Text
                    .Parameters.Add(mPrm)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim myLocationcode As String = ""
                If mySqldr.HasRows = True Then
                    ' The supplier row's Apcreditday is added in days to TxtDays, e.g. 30 credit
                    ' days on a document dated the 1st give a due date on the 31st; with no
                    ' matching Apcode the due date stays as it was.
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Apcreditday"), TxtDays.DateTime)
                End If
                mySqldr.Close()
            Else
                TxtDateline.DateTime = TxtDays.DateTime
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cash payment dialog only when there is a document number, buy type index 0 is
    ''' selected and TxtNewall is not zero.
    ''' </summary>
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If ComboBuytype.SelectedIndex <> 0 Then
            Exit Sub
        End If
        If TxtNewall.Value = 0 Then
            Exit Sub
        End If
        Dim myfrm As New Frm_cashmoney
        With myfrm
            .TxtDocno.Text = TxtDocno.Text
            .TxtForname.Text = Me.Name
            .TxtDays.DateTime = myTransday
            ' The dialog starts with the document's whole new total as the amount still to pay.
            .TxtTotalremain.Value = TxtNewall.Value
            ' ChkMode's result for this form's title picks the dialog's mode label: "A" shows Add,
            ' anything else shows Edit.
            If myModule.ChkMode(Me.Text) = "A" Then
                .LbMode.Text = "Add"
            Else
                .LbMode.Text = "Edit"
            End If

            .ShowDialog(Me)

        End With
    End Sub
End Class
