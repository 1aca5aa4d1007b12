' Checks stock before a sale line is referenced, sets the due date from the customer's credit
' days, opens the cash-payment dialog and proposes the next tax document number. All methods share
' the form-level myConn, myCmd and mySqldr. Each method reopens myConn from myStrConn and closes
' it before returning. SetQueryParameters reads myCmd.CommandText, so callers must set the text
' first. CheckQuanBeforRefdoc does not create myConn or myCmd, so they must already exist for the
' current database type.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the item may go negative or when the summed stock covers the request. For
    ''' example, Stremain 5 plus card balance 3 minus a request of 10 gives -2, so the result is
    ''' False. On an exception it shows the error and ends without a Return, so the caller gets
    ''' Nothing.
    ''' </summary>
    Function CheckQuanBeforRefdoc(mStcode As String, mStquan As Decimal, mLocationcode As String, mSNType As String)
        Dim mStrSql As String = ""
        Dim mBL As Boolean
        Dim mStminus As String
        mBL = True
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The "Y" default means an item with no Stcodemain row is treated as allowed to go
            ' negative and passes.
            mStminus = "Y"
            mStrSql = "Select * From Stcodemain Where Stcode = @p0 "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                SetQueryParameters(mStcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStminus = mySqldr.Item("Stminus")
            End If

            mySqldr.Close()

            ' Items that may go negative skip both stock queries.
            If mStminus = "Y" Then
                myCmd.Parameters.Clear()
                myConn.Close()
                Return True
            End If
            Dim mChkStremain As Decimal
            mStrSql = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode = @p0 "
            ' When mSNType is "Y", stock is summed over all locations. The location value is then
            ' dropped because @p1 is absent from the text.
            If Not mSNType = "Y" Then
                mStrSql &= " And Locationcode = @p1 "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                SetQueryParameters(mStcode, mLocationcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A SUM over no rows comes back as DBNull, so it is counted as 0.
            mChkStremain = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                    mChkStremain = mySqldr.Item("ChkStremain")
                End If
            End If
            mySqldr.Close()

            mStrSql = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode = @p0 "
            If Not mSNType = "Y" Then
                mStrSql &= " And Locationcode = @p1 "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                SetQueryParameters(mStcode, mLocationcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mChkRemain As Decimal
            mChkRemain = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Remain")) Then
                    mChkRemain = mySqldr.Item("Remain")
                End If
            End If
            mySqldr.Close()
            ' Only "N" enforces the limit; any other Stminus value besides "Y" also returns True.
            If mStminus = "N" Then
                If mChkStremain + mChkRemain - mStquan < 0 Then
                    mBL = False
                End If
            End If
            ' Clearing parameters keeps later commands on myCmd from inheriting this item's
            ' values.
            myCmd.Parameters.Clear()
            myConn.Close()
            Return mBL
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then
                mySqldr.Close()
            End If
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' For sale type index 1, the due date is the document date plus the customer's Arcreditday;
    ''' day 1 plus 30 gives day 31. For every other index, the due date equals the document date.
    ''' </summary>
    Private Sub ComboBuytype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSaletype.SelectedIndexChanged
        ' When mChkLoop is False, the handler does nothing, so setting the combo in code does not
        ' recalculate the date.
        If mChkLoop = False Then
            Exit Sub
        End If
        ' A new connection and command are created for the configured database type; any other
        ' type keeps the existing objects.
        Select Case myDatabasetype
            Case DatabaseType.AccessType
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DatabaseType.SqlserverType
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DatabaseType.MysqlType
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mStrSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            If ComboSaletype.SelectedIndex = 1 Then
                mStrSql = "Select * From Arcode Where Arcode= @p0 "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrSql
                    .Connection = myConn
                    SetQueryParameters(TxtArcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mChktax As String
                mChktax = ""
                ' If no Arcode row matches, TxtDateline keeps its current value.
                If mySqldr.HasRows = True Then
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                End If
                mySqldr.Close()
            Else
                TxtDateline.DateTime = TxtDays.DateTime
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens Frm_cashmoney modally only when a document number exists, sale type index 0 is
    ''' selected and the remaining total is nonzero. The document number, form name, date and
    ''' remaining amount are passed in.
    ''' </summary>
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not ComboSaletype.SelectedIndex = 0 Then
            Exit Sub
        End If
        If TxtTotalremain.Value = 0 Then
            Exit Sub
        End If
        Dim FrmL As New Frm_cashmoney
        FrmL.TxtDocno.Text = TxtDocno.Text
        FrmL.TxtForname.Text = Me.Name
        FrmL.TxtDays.DateTime = TxtDays.DateTime
        FrmL.TxtTotalremain.Value = TxtTotalremain.Value
        ' ChkMode receives the form caption; "A" opens the dialog in Add mode, and anything else
        ' opens it in Edit mode.
        If ChkMode(Me.Text) = "A" Then
            FrmL.LbMode.Text = "Add"
        Else
            FrmL.LbMode.Text = "Edit"
        End If
        FrmL.ShowDialog(Me)
    End Sub

#Region "Rundoc"

    Private Sub BtnRunningtaxdoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRunningtaxdoc.Click
        ' mChkruntax is set before numbering so other code can see that the tax number was
        ' requested explicitly.
        mChkruntax = "Y"
        RundocTax()
    End Sub

    ''' <summary>
    ''' Builds the next tax document number as prefix, optional branch segment, then RunDigit of the
    ''' stored counter plus one. For example, prefix "IV", branch "01" and counter 41 give "IV01-"
    ''' followed by RunDigit(42). The Docno counter is only read here, never incremented.
    ''' </summary>
    Private Sub RundocTax()
        ' When myRunDoc is "N", TxtTaxdoc is left untouched.
        If myRunDoc = "N" Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case DatabaseType.AccessType
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DatabaseType.SqlserverType
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DatabaseType.MysqlType
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mStrSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' In shared numbering, the first Docno row is used for every branch and the branch
            ' segment is "00".
            If myRunsametaxdoc = "Y" Then
                mStrSql = "Select * From Docno "
            Else
                mStrSql = "Select * From Docno Where BranchNo = @p0"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                ' The branch value binds only when the query contains @p0, which happens only in
                ' per-branch numbering.
                SetQueryParameters(myBranchNo)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A tax type whose text starts with "3" takes its prefix and counter from the
                ' Tempdoc columns instead of the Taxdoc columns.
                If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                    If myWorkBranch = "Y" Then
                        If myRunsametaxdoc = "Y" Then
                            TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & "00-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                        Else
                            TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                        End If
                    Else
                        ' Without branch working, the number has no branch segment and no dash.
                        TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                    End If
                Else
                    If myWorkBranch = "Y" Then
                        If myRunsametaxdoc = "Y" Then
                            TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & "00-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                        Else
                            TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                        End If
                    Else
                        TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                    End If

                End If
            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

    Private Sub SetQueryParameters(ByVal ParamArray mValues() As Object)
        myCmd.Parameters.Clear()
        For mIndex As Integer = 0 To mValues.Length - 1
            ' The presence test is a plain substring search, so "@p1" would also match "@p10".
            If InStr(myCmd.CommandText, "@p" & mIndex) > 0 Then
                Dim mParam As Object = myCmd.CreateParameter()
                mParam.ParameterName = "@p" & mIndex
                ' Nothing is sent as an empty string rather than as a missing parameter.
                mParam.Value = If(mValues(mIndex), "")
                myCmd.Parameters.Add(mParam)
            End If
        Next
    End Sub
End Class
