' Enters a new customer into Arcode with an optional photo, phone and a default Armember row, and
' fills the form from an existing customer looked up by code or tax ID, or from a card reader
' program that writes Id.txt and an Img<taxid>.jpg photo into the startup folder. Every query
' method rebuilds myConn and myCmd for the provider chosen by myDatabasetype (OleDb, SQL Server or
' MySQL) and binds values through AddParam. A card read runs BtnSmartCard, then one TimerSmartcard
' tick, then ReadTextNationID, FindArtaxid and ShowArcode, then OpenImageNationIDFile. Photo state
' is shared: mPathfile with mByte marks a newly chosen photo, while mBitConvert holds the one
' ShowArcode loaded, and AddData picks between them. The caller gets the saved or existing code
' back in myFormParameterStrA, or an empty string.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class Frm_smartcard
    Private mCanopen As String = "Y"
    ''' <summary>
    ''' Checked by AddData: "N" closes the form before any database work, leaving
    ''' myFormParameterStrA empty.
    ''' </summary>
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' Set to "Y" by the run-number button and not reset by ClearText; only while it is "Y" and
    ''' myRunDoc is "Y" does AddData take a fresh number from Docno and advance its counter.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False
    ''' <summary>
    ''' Raw Arpicture value of the customer last loaded by ShowArcode. mBitConvert holds the same
    ''' bytes, and AddData writes it back when no new photo file is set but a picture is still
    ''' shown.
    ''' </summary>
    Private mImmages As Object
    Private mBitConvert As Byte()
    ''' <summary>
    ''' Non-empty means a new photo was picked or read from the card. AddData then saves mByte
    ''' instead of mBitConvert, and removing the picture empties this again.
    ''' </summary>
    Private mPathfile As String = ""
    ''' <summary>
    ''' Bytes of the new photo: the file as read, or the BMP encoding produced by AutosizeImage when
    ''' the resize was accepted.
    ''' </summary>
    Private mByte As Byte()
    ''' <summary>
    ''' Default Thai texts. SetLanguage replaces them from MSG lines of the language file with the
    ''' codes ERR, WAN, CLP, NFD and DUP. mErrorMsg is put in front of the exception text in every
    ''' error box.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg As String = "ไม่มีการป้อนรหัสโปรดตรวจสอบ !"
    Private mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"


    ''' <summary>
    ''' The shared result is cleared first, so a form closed without saving hands back an empty
    ''' code. ClearText sets index 0 on the three combos that SetLanguage empties, so those combos
    ''' need items again by the time ClearText runs.
    ''' </summary>
    Private Sub Frm_arcode_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        myFormParameterStrA = ""
        SetLanguage()
        ClearText()
    End Sub
    Private Sub SetLanguage()
        Dim mStr As String
        Dim mInputStr As String
        Dim mKeytype As String
        Dim mParameter() As String

        ' A missing language file leaves the designer texts, the default messages and the combos'
        ' designer items untouched.
        mStr = Application.StartupPath & "\Language\Frm_possmartcard.ns"
        If Not System.IO.File.Exists(mStr) Then
            Exit Sub
        End If

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(mStr)
            ComboArlevel.Items.Clear()
            ComboArpricetype.Items.Clear()
            ComboArsex.Items.Clear()

            ' Each line is comma-separated with the control kind first (LAB, BTN, CMB, MSG and so
            ' on), and the whole array goes to the matching ShowLang helper. For MSG lines the
            ' second field picks which message field receives the text.
            mInputStr = MyReader.ReadLine()
            Do Until mInputStr Is Nothing
                mParameter = Split(mInputStr, ",")
                mKeytype = Trim(mParameter(0))
                If mKeytype = "LAB" Or mKeytype = "BTN" Or mKeytype = "CHB" Or mKeytype = "TOT" Or mKeytype = "GRB" Or mKeytype = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mParameter)
                End If
                If mKeytype = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mParameter)
                End If
                If mKeytype = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mParameter)
                End If
                If mKeytype = "FRM" Then
                    Call ShowLangForm(Me, mParameter)
                End If
                If mKeytype = "TST" Or mKeytype = "TSP" Then
                    Call ShowLangToolStrip(Me, mParameter)
                End If
                If mKeytype = "MSG" Then
                    If mParameter(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(mParameter(1), mParameter)
                    End If
                    If mParameter(1) = "CLP" Then
                        mDeletePicture = ShowLangMSG(mParameter(1), mParameter)
                    End If
                    If mParameter(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mParameter(1), mParameter)
                    End If
                    If mParameter(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mParameter(1), mParameter)
                    End If
                    If mParameter(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mParameter(1), mParameter)
                    End If
                End If

                mInputStr = MyReader.ReadLine()
                ' Trim of Nothing gives an empty string, so this stops both at end of file and at
                ' the first blank line; lines after a blank line are never read.
                If Trim(mInputStr).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub
    Private Sub Frm_arcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab to
        ' the focused control. F2 saves, F4 clears and F9 closes.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then AddData()
            If e.KeyCode = Keys.F4 Then ClearText()
            If e.KeyCode = Keys.F9 Then Me.Close()
        End If
    End Sub
    Private Sub Frm_arcode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The Enter key has already moved focus in KeyDown; marking its character handled keeps it
        ' from being processed again.
        If e.KeyChar = ChrW(Keys.Enter) Then  ' Enter key is pressed
            e.Handled = True
        End If
    End Sub
    Private Sub ClearPicture()
        ' The old image is disposed before being dropped, so its GDI+ resources are released at
        ' once.
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Resets every entry field to a blank new customer, reloads the group list from the database
    ''' and puts focus on the code box. Runs on load and on F4.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        Call ClearPicture()
        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        Call SetArgroupcode()
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtAremail.Text = ""
        TxtArbirthday.Text = ""
        TxtPhone.Text = ""
        ComboArsex.SelectedIndex = 0
        ComboArpricetype.SelectedIndex = 0
        ComboArlevel.SelectedIndex = 0
        TxtArcomments.Text = ""
        mPathfile = ""
        TxtArtaxid.Text = ""
        TxtArbranchcode.Text = ""
        TabControl.SelectedTab = TabArcode
        ' A customer found by the card locked the code; a cleared form takes a new one again.
        TxtArcode.Enabled = True
        BtnRundoc.Visible = True
        TxtArcode.Focus()
        mChkLoop = True
    End Sub
    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        Call SetArgroupcode()
    End Sub
    ''' <summary>
    ''' Fills the group combo with items of the form "code = description", ordered by code.
    ''' GetArgroupcode later cuts the code back out of that text, so the " = " format must stay in
    ''' step with it.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim mSql As String = ""
        Dim mSqldr As OleDbDataReader
        Dim mSqldrsql As SqlDataReader
        Dim mSqldrmysql As MySqlDataReader
        Dim n As Integer
        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Each
        ' querying method replaces myConn, myCmd and the reader mySqldr with new objects, so no
        ' method can rely on another's connection staying open.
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

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try

            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Argroupcode Order by Argroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboArgroupcode.Items.Clear()
            Do While mySqldr.Read
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' With no groups the combo stays empty, and GetArgroupcode then yields an empty group
            ' code for the insert.
            If ComboArgroupcode.Items.Count > 0 Then ComboArgroupcode.SelectedIndex = 0
            ' Exit Sub inside Try still runs Finally, which restores the cursor.
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Records that the user asked for a generated code, so AddData will take and advance the Docno
    ''' counter on save.
    ''' </summary>
    Private Sub BtnRundoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRundoc.Click
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    ''' <summary>
    ''' Shows the next generated code without reserving it. The counter in Docno is only advanced by
    ''' AddData inside its transaction, which reads the counter again and may produce a different
    ''' code if it has moved in the meantime.
    ''' </summary>
    Private Sub Rundoc()
        Dim mStr As String
        Dim mSqldr As OleDbDataReader
        Dim mSqldrsql As SqlDataReader
        Dim mSqldrmysql As MySqlDataReader

        ' myRunDoc "N" turns generated codes off altogether.
        If myRunDoc = "N" Then Exit Sub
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

        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row is read. The code is the trimmed Arcoderef, then "00-" when
            ' myWorkBranch is "Y", then RunDigit of the counter plus one. With Arcoderef "AR " and
            ' Arcoderun 41, the result is "AR" or "AR00-" followed by RunDigit(42).
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    TxtArcode.Text = Trim(mySqldr.Item("Arcoderef")) & "00-" & RunDigit(mySqldr.Item("Arcoderun") + 1)
                Else
                    TxtArcode.Text = Trim(mySqldr.Item("Arcoderef")) & RunDigit(mySqldr.Item("Arcoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Leaving a non-empty code box loads that customer if the code exists; an unknown code leaves
    ''' the typed fields as they are.
    ''' </summary>
    Private Sub TxtArcode_Leave(sender As Object, e As System.EventArgs) Handles TxtArcode.Leave
        If TxtArcode.Text.Length > 0 Then
            Call ShowArcode(TxtArcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Loads one customer by code into the form using three queries on one connection: the Arcode
    ''' row, its group's description, and up to two phone numbers. With no matching row, every field
    ''' keeps its current value.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekCode As String)
        Dim mDataset As DataSet
        Dim mSql As String
        Dim mSqldr As OleDbDataReader
        Dim mSqldrsql As SqlDataReader
        Dim mSqldrmysql As MySqlDataReader
        Dim n As Integer
        Dim mGroupcode As String
        Dim mPhone As String
        Dim i As Integer
        If SeekCode.Length = 0 Then Exit Sub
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
            myCmd.Parameters.Clear()
            ' AddParam adds the value as a parameter and returns the placeholder to splice into
            ' the SQL. Parameters is cleared before each statement so placeholders and values stay
            ' paired.
            mSql = "Select * From Arcode Where Arcode=" & AddParam("Arcode", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            mGroupcode = ""
            If mySqldr.HasRows = True Then
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                mGroupcode = mySqldr.Item("Argroupcode")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArbirthday.Text = mySqldr.Item("Arbirthday")
                ' Stored one-letter codes map to combo positions: Arsex N/M/F to 0-2, Arlevel A-F
                ' to 0-5, and Arpricetype A-E to 0-4 with L to 5. A code outside these leaves the
                ' combo's current selection. AddData maps back the same way, so the combo item
                ' order must match.
                If mySqldr.Item("Arsex") = "N" Then
                    ComboArsex.SelectedIndex = 0
                ElseIf mySqldr.Item("Arsex") = "M" Then
                    ComboArsex.SelectedIndex = 1
                ElseIf mySqldr.Item("Arsex") = "F" Then
                    ComboArsex.SelectedIndex = 2
                End If
                If mySqldr.Item("Arlevel") = "A" Then
                    ComboArlevel.SelectedIndex = 0
                ElseIf mySqldr.Item("Arlevel") = "B" Then
                    ComboArlevel.SelectedIndex = 1
                ElseIf mySqldr.Item("Arlevel") = "C" Then
                    ComboArlevel.SelectedIndex = 2
                ElseIf mySqldr.Item("Arlevel") = "D" Then
                    ComboArlevel.SelectedIndex = 3
                ElseIf mySqldr.Item("Arlevel") = "E" Then
                    ComboArlevel.SelectedIndex = 4
                ElseIf mySqldr.Item("Arlevel") = "F" Then
                    ComboArlevel.SelectedIndex = 5
                End If

                If mySqldr.Item("Arpricetype") = "A" Then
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
                TxtArcomments.Text = mySqldr.Item("Arcomments")
                TxtArtaxid.Text = mySqldr.Item("Artaxid")
                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
                ' The stored bytes are kept in mBitConvert, so saving without picking a new file
                ' writes the same picture back.
                If Not IsDBNull(mySqldr.Item("Arpicture")) Then
                    mImmages = mySqldr.Item("Arpicture")
                    mBitConvert = mySqldr.Item("Arpicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If

            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' With no customer row, mGroupcode is empty, the lookup finds nothing and the combo
            ' text stays as it was.
            mSql = "Select * From Argroupcode Where Argroupcode=" & AddParam("Argroupcode", mGroupcode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ComboArgroupcode.Text = mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes")
            End If
            mySqldr.Close()
            mPhone = ""
            myCmd.Parameters.Clear()
            mSql = "Select * From Arphone Where Arcode=" & AddParam("Arcode", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mPhone = ""
            i = 0
            n = 0

            ' Type 4 numbers are skipped. Of the others, only the first two read are kept, each
            ' prefixed with a comma and followed by "-ext" when an extension exists. Rows
            ' 021234567 with no extension, then 0812345678 with extension 12, give
            ' ",021234567,0812345678-12". No rows leave TxtPhone unchanged.
            Do While mySqldr.Read
                If mySqldr.Item("Arphonetype") <> "4" Then
                    i = i + 1
                    If i < 3 Then
                        mPhone = mPhone & ("," + mySqldr.Item("Arphoneno"))
                        If mySqldr.Item("Arphoneext").Length <> 0 Then
                            mPhone = mPhone & ("-" & mySqldr.Item("Arphoneext"))
                        End If
                    End If
                End If
            Loop
            mySqldr.Close()
            ' Mid from position 2 drops the leading comma; the length passed is one more than what
            ' remains, which Mid accepts.
            If mPhone.Length > 0 Then TxtPhone.Text = Mid(mPhone, 2, mPhone.Length)
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the decoded picture into a new Bitmap so the returned image does not depend on the
    ''' memory stream, which GDI+ needs kept alive for the life of an image made by FromStream. Both
    ''' the stream and the temporary image are disposed on return.
    ''' </summary>
    Private Shared Function ConvertToImage(imageObj As Object) As Image
        Dim bytes As Byte() = CType(imageObj, Byte())
        Using imgStream As New System.IO.MemoryStream(bytes)
            Using img As Image = Image.FromStream(imgStream)
                Return New Bitmap(img)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Takes the text before the space that comes ahead of an "=". The loop runs from the
    ''' second-to-last character down to the first and keeps overwriting, so the leftmost "=" wins.
    ''' In "G01 = Retail" the "=" is at position 5, giving Mid(text, 1, 3) = "G01". No "=" gives an
    ''' empty string.
    ''' </summary>
    Public Function GetArgroupcode() As String
        Dim i As Integer = 0
        Dim mGroupcode As String = ""
        For i = ComboArgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboArgroupcode.Text, i, 1) = "=" Then
                mGroupcode = Mid(ComboArgroupcode.Text, 1, (i - 2))
            End If
        Next i
        Return mGroupcode
    End Function
    Private Function AddParam(ByVal mName As String, ByVal mValue As Object) As String
        If myDatabasetype = 0 Then
            myCmd.Parameters.AddWithValue(mName, mValue)
            Return "?"
        End If
        myCmd.Parameters.AddWithValue("@" & mName, mValue)
        Return "@" & mName
    End Function
    Private Sub BtnOK_Click(sender As Object, e As System.EventArgs) Handles BtnOK.Click
        AddData()
    End Sub
    ''' <summary>
    ''' Saves the form as a new customer in one transaction: the Arcode row, its picture, an
    ''' optional phone row and an Armember row. On success myFormParameterStrA holds the code and
    ''' the form closes; an existing code is handed back without inserting anything.
    ''' </summary>
    Private Sub AddData()
        Dim mPicture() As Byte
        Dim mStr As String
        Dim mSqldr As OleDbDataReader
        Dim mTrole As OleDbTransaction
        Dim mSqldrsql As SqlDataReader
        Dim mTrsql As SqlTransaction
        Dim mSqldrmysql As MySqlDataReader
        Dim mTrmysql As MySqlTransaction
        Dim myArcoderun As Integer
        Dim mPhoneType As String
        Dim n As Integer

        ' Cleared first, so every early close or failure leaves the caller an empty code.
        myFormParameterStrA = ""

        ' Without add rights, a code or a name, the form simply closes. These exits come before
        ' the Try, so its Finally is not involved.
        If mCanadd = "N" Then
            Me.Close()
            Exit Sub
        End If
        If Trim(TxtArcode.Text).Length = 0 Then
            Me.Close()
            Exit Sub
        End If
        If Trim(TxtArname.Text).Length = 0 Then
            Me.Close()
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' All reads and writes below go through myTr at ReadCommitted, so the counter update
            ' and the inserts are committed together or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            myCmd.Parameters.Clear()
            mStr = "Select * From  Arcode Where Arcode=" & AddParam("Arcode", TxtArcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' A customer with this code already exists, for example one found by card through
            ' FindArtaxid. Its code becomes the result and nothing is written. Exit Sub still runs
            ' the Finally, which closes the form.
            If mySqldr.HasRows = True Then
                myFormParameterStrA = TxtArcode.Text
                mySqldr.Close()
                myConn.Close()
                Me.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' The number is taken again inside the transaction and written back, so the saved code
            ' follows the counter as it stands now rather than the one Rundoc showed. Arcoderun 41
            ' becomes 42 in both the code and the table. The UPDATE has no WHERE, so it sets
            ' Arcoderun on every Docno row.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    mStr = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            TxtArcode.Text = Trim(mySqldr.Item("Arcoderef")) & "00-" & RunDigit(mySqldr.Item("Arcoderun") + 1)
                        Else
                            TxtArcode.Text = Trim(mySqldr.Item("Arcoderef")) & RunDigit(mySqldr.Item("Arcoderun") + 1)
                        End If
                        myArcoderun = mySqldr.Item("Arcoderun")
                        myArcoderun = myArcoderun + 1
                        mySqldr.Close()
                        mStr = "Update Docno Set Arcoderun=" & myArcoderun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mStr
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If

            ' mPicture is only filled when a file path is set: the bytes kept in mByte when the
            ' photo was picked or read, resized when the resize was accepted. The photo branches
            ' below check mPathfile the same way before using mPicture.
            If Trim(mPathfile).Length > 0 Then mPicture = mByte

            ' Columns the form does not edit get fixed values: empty strings for call name,
            ' document addresses, website, latitude, longitude and account code; 0 for credit
            ' money and credit days; and 'N' for Armember. The value list follows the column list
            ' one for one.
            myCmd.Parameters.Clear()
            mStr = "Insert Into  Arcode (Arcode,Artitle,Arname,Arcallname,Argroupcode,Araddr1,Araddr2,Ardocaddr1,Ardocaddr2,Aremail,"
            mStr = mStr & " Arwebsite,Arbirthday,Arsex,Arlevel,Arpricetype,Arcreditmoney,Arcreditday,Armember,Arcomments,Latitude,Longitude,Artaxid,Arbranchcode,Acccode) "
            mStr = mStr & " Values( " & AddParam("Arcode", TxtArcode.Text) & ", "
            mStr = mStr & AddParam("Artitle", TxtArtitle.Text) & ", "
            mStr = mStr & AddParam("Arname", TxtArname.Text) & ", "
            mStr = mStr & "'', "
            mStr = mStr & AddParam("Argroupcode", GetArgroupcode()) & ", "
            mStr = mStr & AddParam("Araddr1", TxtAraddr1.Text) & ", "
            mStr = mStr & AddParam("Araddr2", TxtAraddr2.Text) & ", "
            mStr = mStr & "'', "
            mStr = mStr & "'', "
            mStr = mStr & AddParam("Aremail", TxtAremail.Text) & ", "
            mStr = mStr & "'', "
            mStr = mStr & AddParam("Arbirthday", TxtArbirthday.Text) & ", "
            ' Each of the three combos must have a selection in range. An index outside 0-5
            ' appends nothing, the value list comes up one short, the insert fails and the whole
            ' save is rolled back.
            If ComboArsex.SelectedIndex = 0 Then
                mStr = mStr & "'N', "
            ElseIf ComboArsex.SelectedIndex = 1 Then
                mStr = mStr & "'M', "
            ElseIf ComboArsex.SelectedIndex = 2 Then
                mStr = mStr & "'F', "
            End If

            If ComboArlevel.SelectedIndex = 0 Then
                mStr = mStr & "'A', "
            ElseIf ComboArlevel.SelectedIndex = 1 Then
                mStr = mStr & "'B', "
            ElseIf ComboArlevel.SelectedIndex = 2 Then
                mStr = mStr & "'C', "
            ElseIf ComboArlevel.SelectedIndex = 3 Then
                mStr = mStr & "'D', "
            ElseIf ComboArlevel.SelectedIndex = 4 Then
                mStr = mStr & "'E', "
            ElseIf ComboArlevel.SelectedIndex = 5 Then
                mStr = mStr & "'F', "
            End If

            If ComboArpricetype.SelectedIndex = 0 Then
                mStr = mStr & "'A', "
            ElseIf ComboArpricetype.SelectedIndex = 1 Then
                mStr = mStr & "'B', "
            ElseIf ComboArpricetype.SelectedIndex = 2 Then
                mStr = mStr & "'C', "
            ElseIf ComboArpricetype.SelectedIndex = 3 Then
                mStr = mStr & "'D', "
            ElseIf ComboArpricetype.SelectedIndex = 4 Then
                mStr = mStr & "'E', "
            ElseIf ComboArpricetype.SelectedIndex = 5 Then
                mStr = mStr & "'L', "
            End If
            mStr = mStr & "" & 0.0 & ", "
            mStr = mStr & "" & 0.0 & ", "
            mStr = mStr & "'N', "
            mStr = mStr & AddParam("Arcomments", TxtArcomments.Text) & ","
            mStr = mStr & "'',"
            mStr = mStr & "'',"
            mStr = mStr & AddParam("Artaxid", TxtArtaxid.Text) & ","
            mStr = mStr & AddParam("Arbranchcode", Trim(TxtArbranchcode.Text)) & ","
            mStr = mStr & "'')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The picture is written by a separate UPDATE with a typed binary parameter for each
            ' provider: OleDb Binary, SQL Server Image or MySQL LongBlob. Its value is the new
            ' photo bytes when mPathfile is set, DBNull when no picture is shown, and otherwise
            ' mBitConvert, the bytes of the customer last loaded by ShowArcode.
            Select Case myDatabasetype
                Case 0
                    myCmd.Parameters.Clear()
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=Arpictures "
                    mStr = mStr & "Where Arcode=Arcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Arpictures", myDbType.Binary, mPicture.Length).Value = mPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Arpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Arpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 1
                    myCmd.Parameters.Clear()
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=@Arpictures "
                    mStr = mStr & "Where Arcode=@Arcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.Image, mPicture.Length).Value = mPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 2
                    myCmd.Parameters.Clear()
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=@Arpictures "
                    mStr = mStr & "Where Arcode=@Arcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.LongBlob, mPicture.Length).Value = mPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            ' A phone of more than 9 characters is stored as type "1", otherwise as "2":
            ' "0812345678" (10 characters) gives 1 and "021234567" (9) gives 2. The whole text
            ' goes in as one number with an empty extension, even when it holds the two
            ' comma-joined numbers that ShowArcode builds.
            If Trim(TxtPhone.Text).Length > 0 Then
                mPhoneType = "2"
                If Trim(TxtPhone.Text).Length > 9 Then
                    mPhoneType = "1"
                End If
                myCmd.Parameters.Clear()
                mStr = "Insert Into Arphone(Arcode,Arphonetype,Arphoneno,Arphoneext)"
                mStr = mStr + " Values (" & AddParam("Arcode", TxtArcode.Text) & ","
                mStr = mStr + "'" & mPhoneType & "',"
                mStr = mStr + AddParam("Arphoneno", TxtPhone.Text) & ","
                mStr = mStr + "'')"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            myCmd.Parameters.Clear()
            ' Every new customer gets an Armember row that starts and ends today, does not keep
            ' score, has zero scores and has empty promotion and condition fields. The date passes
            ' through CheckDate and is placed in quotes in the SQL text.
            mStr = "Insert Into  Armember (Arcode,Memberbeginday,Memberendday,Keepscore,Memberscore,Scorecondition,Promotioncode,Promotiondes,Membercondition1,Membercondition2)"
            mStr = mStr & " Values( " & AddParam("Arcode", TxtArcode.Text) & ", "
            mStr = mStr & "'" & CheckDate(Now.Date) & "', "
            mStr = mStr & "'" & CheckDate(Now.Date) & "', "
            mStr = mStr & "'N', "
            mStr = mStr & "" & 0 & ", "
            mStr = mStr & "" & 0 & ", "
            mStr = mStr & "'', "
            mStr = mStr & "'', "
            mStr = mStr & "'', "
            mStr = mStr & "'') "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Only after the commit does the result receive the code.
            myTr.Commit()
            myConn.Close()

            myFormParameterStrA = TxtArcode.Text
            Me.Close()

        Catch ex As Exception
            ' Rollback is wrapped because it can itself throw, for example when the connection has
            ' already failed; the error shown is the original one.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path once the Try is entered, including the early exit for an existing
            ' code and after an error, so the form always closes.
            myConn.Close()
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Loads a picture chosen by the user. Files over 153600 bytes (150 KB) offer to shrink through
    ''' AutosizeImage, which fills mByte with BMP bytes. Otherwise the picture is shown as read and
    ''' mByte gets the file's bytes.
    ''' </summary>
    Private Sub BtnOpenFile_Click(sender As Object, e As System.EventArgs) Handles BtnOpenFile.Click
        Dim mPicture() As Byte
        Dim mAlert As String

        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|BitStp files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1

        Dim mOldPathfile As String = mPathfile
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            mPathfile = OpenFileDialog.FileName
            If mPathfile.Length > 0 Then
                Try
                    mPicture = File.ReadAllBytes(mPathfile)
                    If mPicture.Length > 153600 Then
                        mAlert = "Picture file is too big click ok for resize image ?"
                        If myLanguage = "TH" Then mAlert = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
                        If MessageBox.Show(mAlert, "Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                            Call AutosizeImage(mPathfile, Picture, PictureBoxSizeMode.CenterImage)
                        Else
                            Dim mOldImage As Image = Picture.Image
                            ' The new image is assigned before the old one is disposed, so the box
                            ' never holds a disposed image. The memory stream is left open, as
                            ' FromStream requires.
                            Picture.Image = Image.FromStream(New MemoryStream(mPicture))
                            If mOldImage IsNot Nothing Then mOldImage.Dispose()
                            If Trim(mPathfile).Length > 0 Then mByte = File.ReadAllBytes(mPathfile)
                        End If
                    Else
                        Dim mOldImage As Image = Picture.Image
                        Picture.Image = Image.FromStream(New MemoryStream(mPicture))
                        If mOldImage IsNot Nothing Then mOldImage.Dispose()
                        If Trim(mPathfile).Length > 0 Then mByte = File.ReadAllBytes(mPathfile)
                    End If
                Catch ex As Exception
                    ' A file that is not a picture leaves the picture and its file as they were.
                    mPathfile = mOldPathfile
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If
        ' Resetting FileName makes the next dialog open without the last name.
        OpenFileDialog.FileName = ""
    End Sub
    ''' <summary>
    ''' Removing the picture also empties mPathfile, so AddData then stores DBNull for the picture.
    ''' </summary>
    Private Sub BtnClearImg_Click(sender As System.Object, e As System.EventArgs) Handles BtnClearImg.Click
        If Picture.Image Is Nothing Then Exit Sub
        If MessageBox.Show(mDeletePicture, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Picture.Image = Nothing
        mPathfile = ""
    End Sub
    ''' <summary>
    ''' Scales the image to fit within 235 × 192 while keeping its aspect ratio. For example, 940 ×
    ''' 576 gives scaledX 4 and scaledY 3, so scale is 4 and the result is 235 × 144. Smaller images
    ''' are redrawn at their own size. A picture that holds no resolution (read as 0 under Mono)
    ''' leaves the new bitmap its own, as SetResolution refuses 0.
    ''' </summary>
    Private Sub AutosizeImage(ByVal ImagePath As String, picBox As PictureBox, Optional pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Dim byteConvert As Byte()
        Dim ms As MemoryStream
        Dim scaledX As Double
        Dim scaledY As Double
        Dim scale As Double
        Dim g As Graphics
        Dim originalImage As Bitmap
        Dim postImage As Bitmap

        Try

            ' The box is emptied first, so a missing file or a failure leaves no picture shown.
            picBox.Image = Nothing
            picBox.SizeMode = pSizeMode

            If IO.File.Exists(ImagePath) Then
                ' Image.FromFile keeps the file locked until the image is disposed, which happens
                ' right after drawing.
                originalImage = Image.FromFile(ImagePath)
                scaledX = originalImage.Width / 235
                scaledY = originalImage.Height / 192

                ' The larger ratio decides the scale so both sides fit. For 300 × 384, scaledX is
                ' about 1.28 and scaledY is 2, so scale is 2 and the result is 150 × 192.
                If scaledX > 1 Or scaledY > 1 Then
                    If scaledX > scaledY Then
                        scale = scaledX
                    Else
                        scale = scaledY
                    End If
                    postImage = New Bitmap(CInt(originalImage.Width / scale), CInt(originalImage.Height / scale))
                    If originalImage.HorizontalResolution > 0 And originalImage.VerticalResolution > 0 Then postImage.SetResolution(originalImage.HorizontalResolution, originalImage.VerticalResolution)
                    g = Graphics.FromImage(postImage)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(originalImage, New Rectangle(0, 0, CInt(originalImage.Width / scale), CInt(originalImage.Height / scale)), 0, 0, originalImage.Width, originalImage.Height, GraphicsUnit.Pixel)
                    g.Dispose()
                Else
                    postImage = New Bitmap(originalImage.Width, originalImage.Height)
                    If originalImage.HorizontalResolution > 0 And originalImage.VerticalResolution > 0 Then postImage.SetResolution(originalImage.HorizontalResolution, originalImage.VerticalResolution)
                    g = Graphics.FromImage(postImage)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(originalImage, New Rectangle(0, 0, originalImage.Width, originalImage.Height), 0, 0, originalImage.Width, originalImage.Height, GraphicsUnit.Pixel)
                    g.Dispose()
                End If
                originalImage.Dispose()
                picBox.Image = postImage

                ' mByte gets the BMP encoding of the new bitmap, so a resized photo is stored as
                ' BMP whatever the source format was.
                ms = New MemoryStream()
                postImage.Save(ms, Drawing.Imaging.ImageFormat.Bmp)
                byteConvert = ms.ToArray()
                mByte = byteConvert
                ms.Flush()
                ms.Dispose()

            Else
                picBox.Image = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Starts a card read unless the tax ID on the form already matches the one in the last Id.txt,
    ''' so pressing again for the same card does nothing. The reader program runs on its own; the
    ''' form does not wait for it and reads its output when TimerSmartcard first ticks.
    ''' </summary>
    Private Sub BtnSmartCard_Click(sender As Object, e As System.EventArgs) Handles BtnSmartCard.Click
        Try

            If Trim(TxtArtaxid.Text).Length > 0 Then
                If Trim(TxtArtaxid.Text) = CheckLastNantionIDText() Then
                    Exit Sub
                End If
            End If
            Picture.Image = Nothing
            Dim mPrgPath As String = IO.Path.Combine(Application.StartupPath, "Prisarix Smart Card Reader.exe")
            Dim mProcs As Process = Process.Start(mPrgPath)
            ' mySmartcardTime is the only wait for the reader, so it must be long enough for
            ' Id.txt and the photo to be written.
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub TimerSmartcard_Tick(sender As Object, e As System.EventArgs) Handles TimerSmartcard.Tick
        ' Disabled first so the timer fires once per button press. Any error while reading the
        ' card output is shown here.
        TimerSmartcard.Enabled = False
        Try
            Call ReadTextNationID()
            ' A photo is looked for only when the card gave a tax ID.
            If Trim(TxtArtaxid.Text).Length > 0 Then
                Call OpenImageNationIDFile()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the form from the first line of Id.txt in the startup folder. The fields by position
    ''' are: 0 tax ID, 1 title, 2 and 3 first and last name, 7 birthday, 8 sex index, 11 and 12
    ''' address lines. A line with fewer than 13 fields throws, and the timer handler reports it. A
    ''' first field of "Error" blanks the card fields instead.
    ''' </summary>
    Private Sub ReadTextNationID()
        Dim mStr As String
        Dim mInputStr As String
        Dim mKeytype As String
        Dim mParameter() As String
        mStr = Application.StartupPath & "\Id.txt"

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(mStr)

            mInputStr = MyReader.ReadLine()
            mParameter = Split(mInputStr, ",")
            mKeytype = Trim(mParameter(0))
            If mKeytype <> "Error" Then
                TxtArtaxid.Text = Trim(mParameter(0))
                TxtArtitle.Text = Trim(mParameter(1))
                TxtArname.Text = Trim(mParameter(2)) & " " & Trim(mParameter(3))
                TxtArbirthday.Text = Trim(mParameter(7))
                TxtAraddr1.Text = Trim(mParameter(11))
                TxtAraddr2.Text = Trim(mParameter(12))
                ' The card's value is used directly as the ComboArsex index, so it must be 0, 1 or
                ' 2 in the combo's order N, M, F; for example "1" selects M.
                ComboArsex.SelectedIndex = Int((Trim(mParameter(8))))
                ' Looking the tax ID up afterwards lets a stored customer overwrite the card's
                ' fields through ShowArcode.
                Call FindArtaxid(TxtArtaxid.Text)
            Else
                TxtArtaxid.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
                ComboArsex.SelectedIndex = 0
            End If

            MyReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads the reader's photo for the current tax ID, offering the same 150 KB resize as
    ''' BtnOpenFile. ReadAllBytes throws when the file is missing, and the timer handler reports it.
    ''' </summary>
    Private Sub OpenImageNationIDFile()
        Dim mAlert As String
        Dim mPicture() As Byte
        ' The reader's photo is expected as Img<taxid>.jpg in the startup folder. Setting
        ' mPathfile makes AddData save the photo's bytes kept in mByte.
        mPathfile = IO.Path.Combine(Application.StartupPath, "Img" & Trim(TxtArtaxid.Text) & ".jpg")
        If mPathfile.Length > 0 Then
            mPicture = File.ReadAllBytes(mPathfile)
            mAlert = "Picture file is too big click ok for resize image ?"
            If myLanguage = "TH" Then mAlert = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
            If mPicture.Length > 153600 Then
                If MessageBox.Show(mAlert, "Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                    Call AutosizeImage(mPathfile, Picture, PictureBoxSizeMode.CenterImage)
                    Exit Sub
                End If
            End If
            ' FromFile keeps the photo file locked for as long as this image is shown.
            Picture.Image = Image.FromFile(mPathfile)
            If Trim(mPathfile).Length > 0 Then mByte = File.ReadAllBytes(mPathfile)
        End If
    End Sub
    ''' <summary>
    ''' Returns the tax ID from the first field of Id.txt, or an empty string when the file is
    ''' missing or the reader wrote "Error".
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        Dim mStr As String
        Dim mInputStr As String
        Dim mKeytype As String
        Dim mParameter() As String
        Dim mTaxid As String = ""
        mStr = Application.StartupPath & "\Id.txt"
        If Not System.IO.File.Exists(mStr) Then Return ""
        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(mStr)
            mInputStr = MyReader.ReadLine()
            mParameter = Split(mInputStr, ",")
            mKeytype = Trim(mParameter(0))
            If mKeytype <> "Error" Then
                mTaxid = mKeytype
            End If

            MyReader.Close()
        End Using
        Return Trim(mTaxid)
    End Function
    ''' <summary>
    ''' Finds a customer by tax ID. A match locks the code box and hides the run button, since the
    ''' customer keeps its stored code, and then loads the customer through ShowArcode. No match
    ''' unlocks them so a new code can be entered.
    ''' </summary>
    Private Sub FindArtaxid(ByVal SeekCode As String)
        Dim mSql As String
        Dim mSqldr As OleDbDataReader
        Dim mSqldrsql As SqlDataReader
        Dim mSqldrmysql As MySqlDataReader
        Dim mTaxid As String
        Dim n As Integer
        If SeekCode.Length = 0 Then Exit Sub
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
            myCmd.Parameters.Clear()
            mSql = "Select * From Arcode Where Artaxid=" & AddParam("Artaxid", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            mTaxid = ""
            If mySqldr.HasRows = True Then
                mTaxid = mySqldr.Item("Arcode")
                TxtArcode.Enabled = False
                BtnRundoc.Visible = False
            Else
                mTaxid = ""
                TxtArcode.Enabled = True
                BtnRundoc.Visible = True
            End If
            mySqldr.Close()

            ' Closed before ShowArcode, because ShowArcode replaces myConn and myCmd with new
            ' objects.
            myConn.Close()
            If Trim(mTaxid).Length > 0 Then
                Call ShowArcode(mTaxid)
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Leaves with an empty result, so the caller sees no customer chosen.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = ""
        Me.Close()
    End Sub

End Class
