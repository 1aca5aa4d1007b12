' Looks up a salesperson by code or name, cycles the price type and the sale type on the form, and
' writes these choices to the Salehead row of the current document. Each database routine rebuilds
' the shared myConn and myCmd for the provider picked by myDatabasetype. It then clears
' myCmd.Parameters and adds values through AddSqlParameter in the order the placeholders appear in
' the SQL. Salehead is written only when LabelDocno holds a document number. The price-type and
' sale-type routines send the same four-column update, so each change also saves the other field,
' Times and Usercode.
Imports MySql.Data
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the parameter with myCmd.CreateParameter, so its type matches whichever provider's
    ''' command is current; the object is late bound so one routine serves OleDb, SqlClient and
    ''' MySql. Nothing becomes an empty string. OleDb binds parameters by position rather than name,
    ''' so callers must add them in placeholder order.
    ''' </summary>
    Private Sub AddSqlParameter(ByVal mName As String, ByVal mValue As Object)
        If mValue Is Nothing Then
            mValue = ""
        End If
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = mName
        myParam.Value = mValue
        myCmd.Parameters.Add(myParam)
    End Sub

    Private Sub ShowPersoncode(ByVal mPersoncode As String, ByVal mMode As String)
        Dim strSql As String = ""
        ' Each call replaces the shared connection and command with fresh objects. If
        ' myDatabasetype is outside 0 to 2, the previous objects stay in use.
        Select Case myDatabasetype '0=Access 1=SqlServer 2=MySql
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1 'SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand

        End Select

        Try
            ' An empty search skips the query and just clears both labels.
            If mPersoncode.Length > 0 Then
                With myConn
                    If .State = ConnectionState.Open Then
                        .Close()
                    End If
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myCmd.Parameters.Clear()
                ' Edition "E" limits matches to the current branch, adding a third parameter after
                ' the two search terms.
                If myEdition = "E" Then
                    strSql = "Select * From Personcode " & _
                                         " Where (Personcode Like @Personcode1 Or Personname Like @Personname1)" & _
                                         " And (BranchNo = @BranchNo) Order By Personcode"
                    ' The term is wrapped in % so it matches anywhere. For example, "01" finds
                    ' code "A0123" or any name containing "01". The same value is bound twice
                    ' because each placeholder needs its own parameter.
                    AddSqlParameter("@Personcode1", "%" & mPersoncode & "%")
                    AddSqlParameter("@Personname1", "%" & mPersoncode & "%")
                    AddSqlParameter("@BranchNo", myBranchNo)
                Else
                    strSql = "Select * From Personcode " & _
                                               " Where Personcode Like @Personcode1 Or Personname Like @Personname1 Order By Personcode"
                    AddSqlParameter("@Personcode1", "%" & mPersoncode & "%")
                    AddSqlParameter("@Personname1", "%" & mPersoncode & "%")
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Only the first row in Personcode order is shown. HasRows reports whether the
                ' result had any rows, independent of the Read just done.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    LabelPersoncode.Text = Trim(mySqldr.Item("Personcode"))
                    LabelPersonname.Text = Trim(mySqldr.Item("Personname"))
                Else
                    LabelPersoncode.Text = ""
                    LabelPersonname.Text = ""
                End If
                mySqldr.Close()
                myConn.Close()
            Else
                LabelPersoncode.Text = ""
                LabelPersonname.Text = ""
            End If

            ' In Add mode with an open document, the shown person is written to Salehead. When the
            ' search was empty or found nothing, this writes an empty Personcode to the document.
            If mMode = "Add" And Trim(LabelDocno.Text).Length > 0 Then
                With myConn
                    If .State = ConnectionState.Open Then
                        .Close()
                    End If
                    .ConnectionString = myStrConn
                    .Open()
                End With

                strSql = "Update Salehead  Set "
                strSql = strSql & "Personcode=@Personcode "
                strSql = strSql & "Where Docno=@Docno "
                myCmd.Parameters.Clear()
                AddSqlParameter("@Personcode", LabelPersoncode.Text)
                AddSqlParameter("@Docno", LabelDocno.Text)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .ExecuteNonQuery()
                End With
                myConn.Close()
            End If

            ' The input box is cleared and refocused so the next entry starts fresh.
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ' Runs even after the Exit Sub in the Try or Catch, so the connection is closed on
            ' every path.
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolsBtnPricetype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPricetype.Click
        ChangePricetype()
    End Sub
    ''' <summary>
    ''' Cycles A to B to C to D to E to L and back to A. A label outside that set is left as it is
    ''' but is still saved.
    ''' </summary>
    Private Sub ChangePricetype()
        If Mid(DataStatus.Text, 1, 1) = "N" Then ' No Connect Database
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' When POS_pricetype is "N", the click does nothing, not even the label change.
        If POS_pricetype = "N" Then
            Exit Sub
        End If

        Select Case Trim(LabelArpricetype.Text)
            Case "A"
                LabelArpricetype.Text = "B"
            Case "B"
                LabelArpricetype.Text = "C"
            Case "C"
                LabelArpricetype.Text = "D"
            Case "D"
                LabelArpricetype.Text = "E"
            Case "E"
                LabelArpricetype.Text = "L"
            Case "L"
                LabelArpricetype.Text = "A"
        End Select

        ' Without a document number only the label changes; the new price type is not stored
        ' anywhere in this routine.
        If Trim(LabelDocno.Text).Length = 0 Then
            Exit Sub
        End If

        '0=Access 1=SqlServer 2=MySql
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The single update runs inside a ReadCommitted transaction, so a failure is rolled
            ' back in the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            strSql = "Update Salehead  Set "
            strSql = strSql & "Times=@Times,"  'เปลี่ยน Times ให้เมื่อเปลี่ยน Pricetype
            strSql = strSql & "Arpricetype=@Arpricetype,"
            strSql = strSql & "Saletype=@Saletype,"
            strSql = strSql & "Usercode=@Usercode "
            strSql = strSql & "Where Docno=@Docno "
            myCmd.Parameters.Clear()
            AddSqlParameter("@Times", LabelTimes.Text)
            ' Only the first character is stored. For example, a label "2 = Credit" sends "2" and
            ' "C" sends "C".
            AddSqlParameter("@Arpricetype", Mid(LabelArpricetype.Text, 1, 1))
            AddSqlParameter("@Saletype", Mid(LabelSaletype.Text, 1, 1))
            AddSqlParameter("@Usercode", myUserCode)
            AddSqlParameter("@Docno", LabelDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()

            TxtInputdata.Focus()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback sits in its own Try with an empty Catch. If Open failed, myTr is Nothing or
            ' an earlier transaction, and the resulting error is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
            ' The input box is cleared here in Finally, so it happens on success as well as on
            ' error.
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Cycles the sale type 1 to 2 to 3 to 4 and back to 1 through ShowSaletype, then saves with
    ''' the same statement ChangePricetype uses.
    ''' </summary>
    Private Sub ToolsBtnSaletype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnSaletype.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then ' No Connect Database
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        If POS_saletype = "N" Then
            Exit Sub
        End If

        ' This check comes before the label is touched, so in edition "L" the displayed sale type
        ' never changes.
        If myEdition = "L" Then 'No Saletype
            Exit Sub
        End If

        ' Only the first character is examined, so "2 = Credit", "2 = เชื่อ" and "2" all lead to
        ' ShowSaletype("3"). An empty or unknown label is left unchanged.
        Select Case Mid(Trim(LabelSaletype.Text), 1, 1)
            Case "1" 'สด
                ShowSaletype("2")
            Case "2" 'เชื่อ
                ShowSaletype("3")
            Case "3" 'ฟรี
                ShowSaletype("4")
            Case "4" 'อื่น
                ShowSaletype("1")

        End Select

        If Trim(LabelDocno.Text).Length = 0 Then
            Exit Sub
        End If


        '0=Access 1=SqlServer 2=MySql
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' This is the same statement as in ChangePricetype, so the current price type is
            ' re-saved together with the new sale type.
            strSql = "Update Salehead  Set "
            strSql = strSql & "Times=@Times,"
            strSql = strSql & "Arpricetype=@Arpricetype,"
            strSql = strSql & "Saletype=@Saletype,"
            strSql = strSql & "Usercode=@Usercode "
            strSql = strSql & "Where Docno=@Docno "
            myCmd.Parameters.Clear()
            AddSqlParameter("@Times", LabelTimes.Text)
            AddSqlParameter("@Arpricetype", Mid(LabelArpricetype.Text, 1, 1))
            AddSqlParameter("@Saletype", Mid(LabelSaletype.Text, 1, 1))
            AddSqlParameter("@Usercode", myUserCode)
            AddSqlParameter("@Docno", LabelDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()

            myConn.Close()

            TxtInputdata.Focus()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & (ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Formats the sale-type label for myLanguage. For codes 1 to 4 under TH, EN or OT the text
    ''' starts with the digit, which the cycle and the Mid(...,1,1) parameter depend on.
    ''' </summary>
    Private Sub ShowSaletype(ByVal mShowSaletype As String)
        ' Cleared first, so an unknown language or code leaves the label empty. A later click then
        ' finds no case to advance, and an empty Saletype is saved.
        LabelSaletype.Text = ""
        If myLanguage = "TH" Then
            Select Case mShowSaletype
                Case "1"
                    LabelSaletype.Text = "1 = สด"
                Case "2"
                    LabelSaletype.Text = "2 = เชื่อ"
                Case "3"
                    LabelSaletype.Text = "3 = ฟรี"
                Case "4"
                    LabelSaletype.Text = "4 = อื่นๆ"
            End Select
        End If
        If myLanguage = "EN" Then
            Select Case mShowSaletype
                Case "1"
                    LabelSaletype.Text = "1 = Cash"
                Case "2"
                    LabelSaletype.Text = "2 = Credit"
                Case "3"
                    LabelSaletype.Text = "3 = Free"
                Case "4"
                    LabelSaletype.Text = "4 = Other"
            End Select
        End If
        If myLanguage = "OT" Then
            Select Case mShowSaletype
                Case "1"
                    LabelSaletype.Text = "1"
                Case "2"
                    LabelSaletype.Text = "2"
                Case "3"
                    LabelSaletype.Text = "3"
                Case "4"
                    LabelSaletype.Text = "4"
            End Select
        End If

    End Sub

End Class
