' Fills the Arcode fields of the presale form from the database, and opens a stock count lookup
' dialog from the grid. ShowArcode chooses the OleDb, SqlClient or MySql provider from
' myDatabasetype. It reuses the shared myConn, myCmd and mySqldr fields to read one Arcode row and
' then the Arphone rows for the same code. It then calls SetPromotion with the TxtDays date. The
' dialog handler gets its result from the shared myFormParameterStrA field after ShowDialog
' returns.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns at once for an empty code. Any exception is shown in a message box prefixed with
    ''' mErrorMsg, and the connection is then closed.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekCode As String)
        Dim intFind As Integer
        Dim strSQL As String
        Dim strTel As String
        Dim strFax As String
        Dim strPhone As String
        Dim intPhone As Integer
        Dim intFax As Integer
        Dim strArgroupcode As String
        Dim ds As DataSet
        Dim strParamMark As String
        Dim objParam As Object

        If SeekCode.Length = 0 Then
            Return
        End If

        ' Any other myDatabasetype value leaves myConn and myCmd holding whatever objects they
        ' already had.
        Select Case myDatabasetype
            Case 0      'Databasetype=Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1      'Databasetype=SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2      'Databasetype=Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' OleDb binds parameters by position to "?", so the parameter name is ignored there.
        ' SqlClient and MySql bind by name, so "@Arcode" must match the ParameterName set below.
        If myDatabasetype = 0 Then
            strParamMark = "?"
        Else
            strParamMark = "@Arcode"
        End If
        strSQL = ""
        strTel = ""
        strFax = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From Arcode Where Arcode=" & strParamMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                ' CreateParameter returns the provider's own parameter type. objParam is typed
                ' Object, so the property assignments that follow are late-bound.
                objParam = .CreateParameter()
                objParam.ParameterName = "@Arcode"
                objParam.Value = SeekCode
                .Parameters.Add(objParam)
                mySqldr = .ExecuteReader
            End With
            ' Read is called only once, so when several rows match, only the first one fills the
            ' form.
            mySqldr.Read()
            strArgroupcode = ""
            If mySqldr.HasRows = True Then
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                strArgroupcode = mySqldr.Item("Argroupcode")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                'Arpricetype
                If mySqldr.Item("Arpricetype") = "A" Then
                    ' Codes map to combo positions 0 to 5 in the order A, B, C, D, E, L. Any other
                    ' code leaves the current selection unchanged.
                    ComboArpricetype.SelectedIndex = 0
                ElseIf mySqldr.Item("Arpricetype") = "B" Then
                    ComboArpricetype.SelectedIndex = 1
                ElseIf mySqldr.Item("Arpricetype") = "C" Then
                    ComboArpricetype.SelectedIndex = 2
                ElseIf mySqldr.Item("Arpricetype") = "D" Then
                    ComboArpricetype.SelectedIndex = 3
                ElseIf mySqldr.Item("Arpricetype") = "E" Then
                    ComboArpricetype.SelectedIndex = 4
                ElseIf mySqldr.Item("Arpricetype") = "L" Then
                    ComboArpricetype.SelectedIndex = 5
                End If
                'Armember
                If mySqldr.Item("Armember") = "N" Then
                    ' N selects 0 and Y selects 1. Any other value keeps the previous selection.
                    ComboArmember.SelectedIndex = 0
                ElseIf mySqldr.Item("Armember") = "Y" Then
                    ComboArmember.SelectedIndex = 1
                End If
                'Dateline
                If ComboSaletype.SelectedIndex = 1 Then
                    ' With sale type index 1, the due date is the TxtDays date plus Arcreditday
                    ' days, so 30 credit days gives a date 30 days later. Otherwise both dates are
                    ' equal.
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                Else
                    TxtDateline.DateTime = TxtDays.DateTime
                End If

                ' The first reader must be closed before myCmd runs again on the same connection,
                ' because these providers allow one open reader per connection.
                mySqldr.Close()

                'Phone
                TxtArtel.Text = ""
                TxtArfax.Text = ""

                strSQL = "Select * From Arphone Where Arcode=" & strParamMark
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSQL
                    .Connection = myConn
                    .Parameters.Clear()
                    objParam = .CreateParameter()
                    objParam.ParameterName = "@Arcode"
                    objParam.Value = SeekCode
                    .Parameters.Add(objParam)
                    mySqldr = .ExecuteReader
                End With
                strTel = ""
                strFax = ""
                intFax = 0
                intPhone = 0

                ' Rows of type "4" go to the fax text and all other rows to the tel text. intFax
                ' counts the non-4 rows and intPhone the type-4 rows, and only the first two of
                ' each are kept. Each entry adds a comma, the number and an optional "-ext". For
                ' example, rows 111 with ext 9, then 222, then 333 build ",111-9,222".
                While mySqldr.Read
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        intFax = intFax + 1
                        If intFax < 3 Then
                            strTel = strTel & ("," + mySqldr.Item("Arphoneno"))
                            If mySqldr.Item("Arphoneext").Length() <> 0 Then
                                strTel = strTel & ("-" & mySqldr.Item("Arphoneext"))
                            End If
                        End If
                    End If
                    If mySqldr.Item("Arphonetype") = "4" Then
                        intPhone = intPhone + 1
                        If intPhone < 3 Then
                            strFax = strFax & ("," + mySqldr.Item("Arphoneno"))
                            If mySqldr.Item("Arphoneext").Length() <> 0 Then
                                strFax = strFax & ("-" & mySqldr.Item("Arphoneext"))
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                If strTel.Length > 0 Then
                    ' Mid starting at position 2 drops the leading comma, so ",111-9,222" becomes
                    ' "111-9,222".
                    TxtArtel.Text = Mid(strTel, 2, strTel.Length)
                End If
                If strFax.Length > 0 Then
                    TxtArfax.Text = Mid(strFax, 2, strFax.Length)
                    myConn.Close()
                End If
                TxtArtitle.Focus()
            End If
            ' When no row was found, this closes the first reader. Otherwise the reader is already
            ' closed and this call has no effect.
            mySqldr.Close()
            myConn.Close()
            ' Runs whether or not a row was found, but only when no exception occurred.
            SetPromotion(TxtDays.DateTime)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub RpUscount_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim frm1 As New Frm_seekstcount


        frm1.Location = New Point(159, 101)
        frm1.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        frm1.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        frm1.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm1.Dispose()

        ' The dialog's result comes back through the shared myFormParameterStrA field. An empty or
        ' all-space value skips the update.
        If Trim(myFormParameterStrA).Length() > 0 Then
            ShowStcount(myFormParameterStrA)
            ' mChkLoop is held False only while the Stitem cell is written, then set back to True.
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
    End Sub

End Class
