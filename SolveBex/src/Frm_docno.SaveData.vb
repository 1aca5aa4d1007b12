' Lets the user edit the numbering settings for one branch and write them back to the Docno table
' in a single UPDATE. Each document kind has a text prefix ("ref") and a running number ("run").
' Keyboard handling turns Enter and Down into Tab and Up into Shift+Tab, so the fields can be
' walked without the mouse; F2 saves, F9 closes and Ctrl+L opens the language form. F2 and the
' Save button both go through SaveData to AddData. AddData checks the mCanadd permission, asks for
' confirmation, then runs the statement inside a transaction using the shared myConn, myCmd and
' myTr objects, whose provider is chosen by myDatabasetype. SaveData closes the form once AddData
' returns, whether the update ran, failed or was declined.
Partial Public Class Frm_docno
    Inherits System.Windows.Forms.Form

    Private Sub Frm_docno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SendWait pushes a Tab keystroke, so focus moves to the next control in tab order as
            ' if Tab had been pressed.
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Up Then
            ' "+{Tab}" is Shift+Tab in SendKeys syntax, so Up moves focus backward.
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()

        ElseIf e.KeyCode = Keys.F9 Then
			Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language form is never opened when myVersion is "SS".
            If myVersion <> "SS" Then
                ' This form's name goes through the shared myFormParameterStrA before the dialog
                ' is shown.
                myFormParameterStrA = Me.Name
                Dim _Frm As New Frm_language
                ' "ORG" places the dialog at myScreenX, myScreenY and "FHD" centers it; any other
                ' value keeps the dialog's own default position.
                If myFormSize = "ORG" Then
                    _Frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    _Frm.StartPosition = FormStartPosition.CenterScreen
                End If
                _Frm.ShowDialog()
                ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
                ' released here.
                _Frm.Dispose()
            End If

        End If
    End Sub

    Private Sub Frm_docno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Marking the carriage return handled keeps the focused control from also acting on
            ' Enter after KeyDown has already turned it into Tab.
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' The same mCanadd check is repeated in AddData, so either entry point refuses to save
        ' when it is "N".
        If mCanadd = "N" Then
            Exit Sub
        Else
            AddData()
            Me.Close()
        End If
    End Sub

    Private Function SqlText(ByVal Value As String) As String
        ' Doubling single quotes keeps user text inside the quoted SQL literal, so O'Neil becomes
        ' O''Neil.
        Dim Result As String = Replace(Value, "'", "''")
        ' MySQL (type 2) also treats backslash as an escape in string literals, so C:\a becomes
        ' C:\\a there; the other providers keep it as is.
        If myDatabasetype = 2 Then Result = Replace(Result, "\", "\\")
        Return Result
    End Function

    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        Else
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Type 0 uses OleDb, 1 SqlClient and 2 MySQL; any other value leaves myConn and myCmd
            ' as they were.
            If myDatabasetype = 0 Then
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            ElseIf myDatabasetype = 1 Then
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            ElseIf myDatabasetype = 2 Then
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
            End If
            Dim Str As String = ""

            Try
                With myConn
                    ' A connection must be closed before its ConnectionString can be reassigned,
                    ' so a still-open shared connection is closed first.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()

                End With
                ' The command has to be tied to this transaction (see .Transaction below), or
                ' providers such as SqlClient reject ExecuteNonQuery on a connection with a
                ' pending transaction.
                myTr = myConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)

                Str = "Update Docno Set "

                Str = Str & "Arcoderef='" & SqlText(TxtArcoderef.Text) & "',"
                ' Run numbers are appended without quotes as numeric literals; only the prefix
                ' texts pass through SqlText.
                Str = Str & "Arcoderun=" & TxtArcoderun.Value & ","

                Str = Str & "Apcoderef='" & SqlText(TxtApcoderef.Text) & "',"
                Str = Str & "Apcoderun=" & TxtApcoderun.Value & ","

                Str = Str & "Stcoderef='" & SqlText(TxtStcoderef.Text) & "',"
                Str = Str & "Stcoderun=" & TxtStcoderun.Value & ","

                Str = Str & "Personcoderef='" & SqlText(TxtPersoncoderef.Text) & "',"
                Str = Str & "Personcoderun=" & TxtPersoncoderun.Value & ","

                Str = Str & "Procoderef='" & SqlText(TxtProcoderef.Text) & "',"
                Str = Str & "Procoderun=" & TxtProcoderun.Value & ","

                Str = Str & "Apdepositdocref='" & SqlText(TxtApdepositdocref.Text) & "',"
                Str = Str & "Apdepositdocrun=" & TxtApdepositdocrun.Value & ","

                Str = Str & "Ardepositdocref='" & SqlText(TxtArdepositdocref.Text) & "',"
                Str = Str & "Ardepositdocrun=" & TxtArdepositdocrun.Value & ","

                Str = Str & "Podocref='" & SqlText(TxtPodocref.Text) & "',"
                Str = Str & "Podocrun=" & TxtPodocrun.Value & ","

                Str = Str & "Recvdocref='" & SqlText(TxtRecvdocref.Text) & "',"
                Str = Str & "Recvdocrun=" & TxtRecvdocrun.Value & ","

                Str = Str & "Presaledocref='" & SqlText(TxtPresaledocref.Text) & "',"
                Str = Str & "Presaledocrun=" & TxtPresaledocrun.Value & ","

                Str = Str & "Saledocref='" & SqlText(TxtSaledocref.Text) & "',"
                Str = Str & "Saledocrun=" & TxtSaledocrun.Value & ","

                Str = Str & "Tempdocref='" & SqlText(TxtTempdocref.Text) & "',"
                Str = Str & "Tempdocrun=" & TxtTempdocrun.Value & ","
                Str = Str & "Taxdocref='" & SqlText(TxtTaxdocref.Text) & "',"
                Str = Str & "Taxdocrun=" & TxtTaxdocrun.Value & ", "

                Str = Str & "Arpaydocref='" & SqlText(TxtArpaydocref.Text) & "',"
                Str = Str & "Arpaydocrun=" & TxtArpaydocrun.Value & ","

                Str = Str & "Appaydocref='" & SqlText(TxtAppaydocref.Text) & "',"
                Str = Str & "Appaydocrun=" & TxtAppaydocrun.Value & ","

                Str = Str & "Arreducedocref='" & SqlText(TxtArreducedocref.Text) & "',"
                Str = Str & "Arreducedocrun=" & TxtArreducedocrun.Value & ","

                Str = Str & "Apreducedocref='" & SqlText(TxtApreducedocref.Text) & "',"
                Str = Str & "Apreducedocrun=" & TxtApreducedocrun.Value & ","

                Str = Str & "Aradddocref='" & SqlText(TxtAradddocref.Text) & "',"
                Str = Str & "Aradddocrun=" & TxtAradddocrun.Value & ","

                Str = Str & "Apadddocref='" & SqlText(TxtApadddocref.Text) & "',"
                Str = Str & "Apadddocrun=" & TxtApadddocrun.Value & ","

                Str = Str & "Recvotherdocref='" & SqlText(TxtRecvotherdocref.Text) & "',"
                Str = Str & "Recvotherdocrun=" & TxtRecvotherdocrun.Value & ","

                Str = Str & "Opendocref='" & SqlText(TxtOpendocref.Text) & "',"
                Str = Str & "Opendocrun=" & TxtOpendocrun.Value & ","

                Str = Str & "Transferdocref='" & SqlText(TxtTransferdocref.Text) & "',"
                Str = Str & "Transferdocrun=" & TxtTransferdocrun.Value & ","

                Str = Str & "Setdocref='" & SqlText(TxtSetdocref.Text) & "',"
                Str = Str & "Setdocrun=" & TxtSetdocrun.Value & ","

                Str = Str & "Arinvoicedocref='" & SqlText(TxtArinvoicedocref.Text) & "',"
                Str = Str & "Arinvoicedocrun=" & TxtArinvoicedocrun.Value & ","

                Str = Str & "Taxslipdocref='" & SqlText(TxtTaxslipdocref.Text) & "',"
                Str = Str & "Taxslipdocrun=" & TxtTaxslipdocrun.Value & ","

                Str = Str & "Usercoderef='" & SqlText(TxtUsercoderef.Text) & "',"
                Str = Str & "Usercoderun=" & TxtUsercoderun.Value & ","

                Str = Str & "Holdtaxdocref='" & SqlText(TxtHoldtaxdocref.Text) & "',"
                ' The final pair ends with a space instead of a comma so the WHERE clause follows
                ' valid syntax, giving "...Holdtaxdocrun=5 Where BranchNo = '01'".
                Str = Str & "Holdtaxdocrun=" & TxtHoldtaxdocrun.Value & " "

                ' Only the current branch's row is updated; if no row matches, the statement
                ' changes nothing and raises no error.
                Str = Str & "Where BranchNo = '" & SqlText(myBranchNo) & "'"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                myTr.Commit() : myConn.Close()

            Catch ex As Exception
                ' The error text is mErrorMsg followed by the exception message.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try
                    ' Rollback sits in its own Try, so a failure there, for example when the error
                    ' came before BeginTransaction, does not escape the handler.
                    myTr.Rollback()
                Catch
                End Try
            Finally
                ' Finally closes the connection on every path; closing an already closed ADO.NET
                ' connection is harmless after the Commit line has closed it.
                myConn.Close()
            End Try

        End If

    End Sub

End Class
