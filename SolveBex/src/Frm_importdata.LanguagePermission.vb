' Localizes this import form from a per-form language file, applies the current user's permissions
' for the form, and resets the form to its starting state. SetLanguage reads comma-separated
' records whose first field picks a handler, and MSG records fill the message fields that other
' code shows, including the error text used by CleckPermission. CleckPermission opens a connection
' of the configured database type, reads the Permission row for this user and form, and may
' disable saving or close the form. ClearText restores defaults and calls SetTemp and Showtab.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()
        Dim mfilename As String
        ' The path is StartupPath\Language\<form name>.ns; if that file is missing, every control
        ' keeps its designer text and the message fields keep their current values.
        mfilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If (Not System.IO.File.Exists(mfilename)) Then
            Exit Sub
        End If
        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(mfilename)
            Dim line As String
            Dim MyField() As String
            Dim MyCode As String
            line = MyReader.ReadLine()
            Do While Not line Is Nothing
                MyField = Split(line, ",")
                MyCode = Trim(MyField(0))
                ' The first field selects the handler, and the whole split record is passed on so
                ' that the handler can read the remaining fields.
                If MyCode = "LAB" Or MyCode = "BTN" Or MyCode = "CHB" Or MyCode = "TOT" Or MyCode = "GRB" Or MyCode = "TAB" Then
                    ShowLangText(Me, Me.TabControl1, Me.ToolTip, MyField)
                End If
                If MyCode = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl1, MyField)
                End If
                If MyCode = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl1, MyField)
                End If
                If MyCode = "FRM" Then
                    ShowLangForm(Me, MyField)
                End If
                If MyCode = "TST" Or MyCode = "TSP" Then
                    ShowLangToolStrip(Me, MyField)
                End If
                If MyCode = "MSG" Then
                    ' For MSG records the second field is the key that chooses which message field
                    ' is filled; keys not listed here are ignored.
                    If MyField(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "ERR2" Then
                        mErrorMsg2 = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "ERR3" Then
                        mErrorMsg3 = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "ERR4" Then
                        mErrorMsg4 = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "IMP" Then
                        mImportMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "NOSELECT" Then
                        mSelectMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                    If MyField(1) = "NOSELECTDATA" Then
                        mSelectdataMsg = ShowLangMSG(MyField(1), MyField)
                    End If
                End If
                line = MyReader.ReadLine()
                ' Trim of Nothing gives an empty string in VB, so this check ends the loop both at
                ' end of file and at the first blank line, and any records after a blank line are
                ' never read.
                If Trim(line).Length = 0 Then
                    Exit Do
                End If
            Loop
            MyReader.Close()
        End Using
    End Sub
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were.
        Select Case myModule.myDatabasetype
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
        Dim mySQL As String = ""
        Dim mUserCode As String
        ' The form's name is what gets matched against the Formname column.
        mUserCode = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySQL = "Select * From Permission Where Usercode=@Usercode "
            mySQL = mySQL & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' Both values are passed as parameters, so neither the user code nor the form name
                ' is built into the SQL text.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mUserCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; when no row matches, the permission fields keep
            ' their previous values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString().ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' The values were uppercased, so "n" also counts; saving is blocked only when both
                ' adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke defers Close until the message loop runs, so the form shuts only
                    ' after the current call has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg comes from the language file, so its text is localized only if SetLanguage
            ' has already run.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        Me.Text = myModule.SetMode(mFormtext, "Add")
        Me.ChbAp.Checked = True
        Me.ChbAr.Checked = True
        Me.ChbSt.Checked = True
        Me.TxtSelectcode.Text = ""
        Me.TxtSelectcode.Enabled = True
        Call Me.SetTemp()
        Call Me.Showtab()
        ' Clearing the selection flag and hiding the status icons and labels lets a new import
        ' start from a zero progress bar.
        mCheckselection = False
        LbError.Visible = False
        PictureError.Visible = False
        PictureOK.Visible = False
        LbComplete.Visible = False
        ProgressBar.Value = 0
        Me.TxtSelectcode.Focus()
    End Sub
End Class
