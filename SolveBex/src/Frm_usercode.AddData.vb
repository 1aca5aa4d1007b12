' Adds a new user record from the form's fields to one of three database back ends, chosen by
' myDatabasetype (0 Access through OleDb, 1 SQL Server, 2 MySQL). After a non-empty code and a Yes
' answer, it opens myConn and starts one transaction. It can draw the next user code from the
' branch's Docno counter, and it rejects a code that already exists. It then inserts the Usercode
' row and writes its picture with a separate provider-specific update. When mySameuser is "Y" it
' also copies the data into a new Personcode row, then calls AdditemFHD and commits; any exception
' shows mErrorMsg and rolls back.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraEditors.XtraForm
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class Frm_usercode
  Inherits System.Windows.Forms.Form

  Private Sub AddData()
    Dim Mysql As String
    Dim ex As Exception
    Dim Docnos As Integer
    ' Returns before any prompt or database work when mCanadd is "N".
    If mCanadd = "N" Then
      Exit Sub
    End If
    ' The empty check runs before any running number is drawn, so a blank box is refused even when
    ' a generated code would later replace it.
    If TxtUsercode.Text.Length = 0 Then
      MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    Else
      If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
    End If
    ' Each branch creates a fresh connection and command for the chosen provider. myDbType gets
    ' that provider's type enum, and the picture parameters later read Binary, image or LongBlob
    ' from it.
    Select Case myDatabasetype
      Case 0 'MS-Access
        myConn = New OleDbConnection
        myCmd = New OleDbCommand
        myDbType = New OleDbType
      Case 1 'Sql-Server
        myConn = New SqlConnection
        myCmd = New SqlCommand
        myDbType = New SqlDbType
      Case 2 'My-Sql
        myConn = New MySqlConnection
        myCmd = New MySqlCommand
        myDbType = New MySqlDbType
    End Select
    Mysql = ""
    Try
      Cursor.Current = Cursors.WaitCursor
      With myConn
        ' ConnectionString can only be assigned while the connection is closed.
        If .State = ConnectionState.Open Then .Close()
        .ConnectionString = myStrConn
        .Open()
      End With
      ' Every read and write below uses this one transaction, including the Docno counter bump. A
      ' later failure therefore rolls the counter back together with the inserts.
      myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
      ' A running number is drawn only when both myRunDoc and mChkrundoc are "Y", and the
      ' generated code overwrites whatever TxtUsercode holds.
      If myRunDoc = "Y" Then
        If mChkrundoc = "Y" Then
          Mysql = "Select * From Docno Where BranchNo = @BranchNo"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mysql
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            .Parameters.AddWithValue("@BranchNo", myBranchNo)
            mySqldr = .ExecuteReader
          End With
          mySqldr.Read()
          ' Example: Usercoderef "UC", myBranchNo "01" and Usercoderun 5 give "UC01-" followed by
          ' RunDigit(6) when myWorkBranch is "Y", or "UC" & RunDigit(6) otherwise. Docnos becomes
          ' 6 and is written back. If the branch has no Docno row, the typed code is kept and the
          ' counter is not touched.
          If mySqldr.HasRows = True Then
            If myWorkBranch = "Y" Then
              TxtUsercode.Text = Trim(mySqldr.Item("Usercoderef")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Usercoderun") + 1)
            Else
              TxtUsercode.Text = Trim(mySqldr.Item("Usercoderef")) & RunDigit(mySqldr.Item("Usercoderun") + 1)
            End If
            Docnos = mySqldr.Item("Usercoderun") : Docnos = Docnos + 1
            ' The reader is closed before the update runs because the command shares the
            ' connection with it.
            mySqldr.Close()
            ' Docnos is an Integer and is concatenated into the text; only the branch goes in as a
            ' parameter.
            Mysql = "Update Docno Set Usercoderun=" & Docnos & " Where BranchNo = @BranchNo"
            With myCmd
              .CommandType = CommandType.Text
              .CommandText = Mysql
              .Connection = myConn
              .Transaction = myTr
              .Parameters.Clear()
              .Parameters.AddWithValue("@BranchNo", myBranchNo)
              .ExecuteNonQuery()
            End With
          End If
          mySqldr.Close()
        End If
      End If
      ' Runs after numbering, so the code checked for duplicates is the one that will be inserted.
      Mysql = "Select * From Usercode Where Usercode=@Usercode "

      With myCmd
        .CommandType = CommandType.Text
        .CommandText = Mysql
        .Connection = myConn
        .Transaction = myTr
        .Parameters.Clear()
        .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
        mySqldr = .ExecuteReader
      End With
      mySqldr.Read()
      ' On a duplicate the method leaves without inserting or committing. The Finally block still
      ' resets the caption and closes the connection.
      If mySqldr.HasRows = True Then
        MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If
      mySqldr.Close()

      ' myPic stays Nothing unless mPathfile names a file, and each later use of myPic sits behind
      ' the same path check.
      Dim myPic As Byte() = Nothing
      If Trim(mPathfile).Length > 0 Then myPic = IO.File.ReadAllBytes(mPathfile)

      Dim Mypasswords As String = ""
      ' A blank password is stored as an empty string. Otherwise the text is passed through
      ' ShowEncode with myKey before storage.
      If Trim(TxtPasswords.Text).Length > 0 Then Mypasswords = ShowEncode(TxtPasswords.Text, myKey)
      Mysql = "Insert Into Usercode (Usercode,Usertitle,Username,Usernickname,Depart,Positions,"
      Mysql = Mysql & "Useraddr1,Useraddr2,Usertel,Userfax,Usermail,Userwebsite,Prguser,Passwords,BranchNo)"
      Mysql = Mysql & "Values (@Usercode,"
      Mysql = Mysql & "@Usertitle,"
      Mysql = Mysql & "@Username,"
      Mysql = Mysql & "@Usernickname,"
      Mysql = Mysql & "@Depart,"
      Mysql = Mysql & "@Positions,"
      Mysql = Mysql & "@Useraddr1,"
      Mysql = Mysql & "@Useraddr2,"
      Mysql = Mysql & "@Usertel,"
      Mysql = Mysql & "@Userfax,"
      Mysql = Mysql & "@Usermail,"
      Mysql = Mysql & "@Userwebsite,"
      ' Prguser is written as a literal 'Y' for the first combo entry and 'N' for the second
      ' rather than as a parameter.
      If ComboPrguser.SelectedIndex = 0 Then
        Mysql = Mysql & "'Y',"
      ElseIf ComboPrguser.SelectedIndex = 1 Then
        Mysql = Mysql & "'N',"
      End If
      Mysql = Mysql & "@Passwords,"
      Mysql = Mysql & "@BranchNo)"

      ' Parameters are added in the same order as the placeholders, which OleDb needs because it
      ' binds by position. The picture column is left out here and set by the update that follows.
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = Mysql
        .Connection = myConn
        .Transaction = myTr
        .Parameters.Clear()
        .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
        .Parameters.AddWithValue("@Usertitle", TxtUsertitle.Text)
        .Parameters.AddWithValue("@Username", TxtUsername.Text)
        .Parameters.AddWithValue("@Usernickname", TxtUsernickname.Text)
        .Parameters.AddWithValue("@Depart", TxtDepart.Text)
        .Parameters.AddWithValue("@Positions", TxtPositions.Text)
        .Parameters.AddWithValue("@Useraddr1", TxtUseraddr1.Text)
        .Parameters.AddWithValue("@Useraddr2", TxtUseraddr2.Text)
        .Parameters.AddWithValue("@Usertel", TxtUsertel.Text)
        .Parameters.AddWithValue("@Userfax", TxtUserfax.Text)
        .Parameters.AddWithValue("@Usermail", TxtUsermail.Text)
        .Parameters.AddWithValue("@Userwebsite", TxtUserwebsite.Text)
        .Parameters.AddWithValue("@Passwords", Mypasswords)
        .Parameters.AddWithValue("@BranchNo", myBranchNo)
        .ExecuteNonQuery()
      End With
      ' The picture is written per provider with that provider's binary type. Its source is a
      ' newly chosen file (myPic), or NULL when the Picture box is empty, or else the bytes
      ' already held in mByteToedit.
      Select Case myDatabasetype
        Case 0 'MS-Access
          ' Access treats the unknown names Userpictures and Usercodes as parameters. Since OleDb
          ' binds by order, the picture must be added before the code.
          Mysql = "Update Usercode Set "
          Mysql = Mysql & "Userpicture=Userpictures "
          Mysql = Mysql & "Where Usercode=Usercodes"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mysql
            .Connection = myConn
            .Parameters.Clear()
            If Trim(mPathfile).Length > 0 Then
              .Parameters.Add("Userpictures", myDbType.Binary, myPic.Length).Value = myPic
            Else
              If Picture.Image Is Nothing Then
                .Parameters.Add("Userpictures", myDbType.Binary).Value = DBNull.Value
              Else
                .Parameters.Add("Userpictures", myDbType.Binary, mByteToedit.Length).Value = mByteToedit
              End If
            End If
            ' The code parameter is sized to 30 characters in all three provider branches.
            .Parameters.Add("Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
            .Transaction = myTr
            .ExecuteNonQuery()
          End With
        Case 1 'Sql-Server
          Mysql = "Update Usercode Set "
          Mysql = Mysql & "Userpicture=@Userpictures "
          Mysql = Mysql & "Where Usercode=@Usercodes "
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mysql
            .Connection = myConn
            .Parameters.Clear()
            If Trim(mPathfile).Length > 0 Then
              .Parameters.Add("@Userpictures", myDbType.image, myPic.Length).Value = myPic
            Else
              If Picture.Image Is Nothing Then
                .Parameters.Add("@Userpictures", myDbType.image).Value = DBNull.Value
              Else
                .Parameters.Add("@Userpictures", myDbType.image, mByteToedit.Length).Value = mByteToedit
              End If
            End If
            .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
            .Transaction = myTr
            .ExecuteNonQuery()
          End With
        Case 2 'My-Sql
          Mysql = "Update Usercode Set "
          Mysql = Mysql & "Userpicture=@Userpictures "
          Mysql = Mysql & "Where Usercode=@Usercodes"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mysql
            .Connection = myConn
            .Parameters.Clear()
            If Trim(mPathfile).Length > 0 Then
              .Parameters.Add("@Userpictures", myDbType.LongBlob, myPic.Length).Value = myPic
            Else
              If Picture.Image Is Nothing Then
                .Parameters.Add("@Userpictures", myDbType.LongBlob).Value = DBNull.Value
              Else
                .Parameters.Add("@Userpictures", myDbType.LongBlob, mByteToedit.Length).Value = mByteToedit
              End If
            End If
            .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
            .Transaction = myTr
            .ExecuteNonQuery()
          End With
      End Select
      ' When mySameuser is "Y", a Personcode row with the same code is created from the user
      ' fields unless one already exists. An existing person row is left unchanged, picture
      ' included.
      If mySameuser = "Y" Then
        Mysql = "Select * From Personcode Where Personcode=@Personcode "
        With myCmd
          .CommandType = CommandType.Text
          .CommandText = Mysql
          .Connection = myConn
          .Transaction = myTr
          .Parameters.Clear()
          .Parameters.AddWithValue("@Personcode", TxtUsercode.Text)
          mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        If mySqldr.HasRows = False Then
          mySqldr.Close()
          Mysql = "Insert Into Personcode (Personcode,Persontitle,Personname,Personnickname,Depart,Positions,"
          Mysql = Mysql & "Personaddr1,Personaddr2,Personlawaddr1,Personlawaddr2,Personmail,Personwebsite,BranchNo)"
          Mysql = Mysql & "Values (@Personcode,"
          Mysql = Mysql & "@Persontitle,"
          Mysql = Mysql & "@Personname,"
          Mysql = Mysql & "@Personnickname,"
          Mysql = Mysql & "@Depart,"
          Mysql = Mysql & "@Positions,"
          Mysql = Mysql & "@Personaddr1,"
          Mysql = Mysql & "@Personaddr2,"
          Mysql = Mysql & "@Personlawaddr1,"
          Mysql = Mysql & "@Personlawaddr2,"
          Mysql = Mysql & "@Personmail,"
          Mysql = Mysql & "@Personwebsite,"
          Mysql = Mysql & "@BranchNo)"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mysql
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            .Parameters.AddWithValue("@Personcode", TxtUsercode.Text)
            .Parameters.AddWithValue("@Persontitle", TxtUsertitle.Text)
            .Parameters.AddWithValue("@Personname", TxtUsername.Text)
            .Parameters.AddWithValue("@Personnickname", TxtUsernickname.Text)
            .Parameters.AddWithValue("@Depart", TxtDepart.Text)
            .Parameters.AddWithValue("@Positions", TxtPositions.Text)
            .Parameters.AddWithValue("@Personaddr1", TxtUseraddr1.Text)
            .Parameters.AddWithValue("@Personaddr2", TxtUseraddr2.Text)
            ' Both the ordinary and the legal address pairs take the user's two address lines;
            ' phone and fax are not copied into the person row.
            .Parameters.AddWithValue("@Personlawaddr1", TxtUseraddr1.Text)
            .Parameters.AddWithValue("@Personlawaddr2", TxtUseraddr2.Text)
            .Parameters.AddWithValue("@Personmail", TxtUsermail.Text)
            .Parameters.AddWithValue("@Personwebsite", TxtUserwebsite.Text)
            .Parameters.AddWithValue("@BranchNo", myBranchNo)
            .ExecuteNonQuery()
          End With

          ' Uses the same picture source rules and provider split as the Usercode update, applied
          ' to Personpicture.
          Select Case myDatabasetype
            Case 0 'MS-Access
              Mysql = "Update Personcode Set "
              Mysql = Mysql & "Personpicture=Personpictures "
              Mysql = Mysql & "Where Personcode=Personcodes"
              With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mysql
                .Connection = myConn
                .Parameters.Clear()
                If Trim(mPathfile).Length > 0 Then
                  .Parameters.Add("Personpictures", myDbType.Binary, myPic.Length).Value = myPic
                Else
                  If Picture.Image Is Nothing Then
                    .Parameters.Add("Personpictures", myDbType.Binary).Value = DBNull.Value
                  Else
                    .Parameters.Add("Personpictures", myDbType.Binary, mByteToedit.Length).Value = mByteToedit
                  End If
                End If
                .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                .Transaction = myTr
                .ExecuteNonQuery()
              End With
            Case 1 'Sql-Server
              Mysql = "Update Personcode Set "
              Mysql = Mysql & "Personpicture=@Personpictures "
              Mysql = Mysql & "Where Personcode=@Personcodes"
              With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mysql
                .Connection = myConn
                .Parameters.Clear()
                If Trim(mPathfile).Length > 0 Then
                  .Parameters.Add("@Personpictures", myDbType.image, myPic.Length).Value = myPic
                Else
                  If Picture.Image Is Nothing Then
                    .Parameters.Add("@Personpictures", myDbType.image).Value = DBNull.Value
                  Else
                    .Parameters.Add("@Personpictures", myDbType.image, mByteToedit.Length).Value = mByteToedit
                  End If
                End If
                .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                .Transaction = myTr
                .ExecuteNonQuery()
              End With
            Case 2 'My-Sql
              Mysql = "Update Personcode Set "
              Mysql = Mysql & "Personpicture=@Personpictures "
              Mysql = Mysql & "Where Personcode=@Personcodes"
              With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mysql
                .Connection = myConn
                .Parameters.Clear()
                If Trim(mPathfile).Length > 0 Then
                  .Parameters.Add("@Personpictures", myDbType.LongBlob, myPic.Length).Value = myPic
                Else
                  If Picture.Image Is Nothing Then
                    .Parameters.Add("@Personpictures", myDbType.LongBlob).Value = DBNull.Value
                  Else
                    .Parameters.Add("@Personpictures", myDbType.LongBlob, mByteToedit.Length).Value = mByteToedit
                  End If
                End If
                .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                .Transaction = myTr
                .ExecuteNonQuery()
              End With
          End Select
        End If
        mySqldr.Close()
      End If
      ' AdditemFHD runs after all writes and before Commit, so an exception from it lands in the
      ' Catch and the whole add is rolled back.
      AdditemFHD()
      myTr.Commit()
      myConn.Close()
      ' ClearText runs only after a successful commit, and only when myClearText is "Y".
      If myClearText = "Y" Then ClearText()
      ' Resetting mChkrundoc means the next add draws no new running number until the flag is set
      ' to "Y" again.
      mChkrundoc = "N"
    Catch ex
      MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      ' The rollback sits in its own empty Try, so a failing rollback cannot raise out of the
      ' handler after the error message has been shown.
      Try
        myTr.Rollback()
      Catch
      End Try
    Finally
      ' Runs on every exit path, including the early duplicate exit. It restores the form caption
      ' to Add mode through SetMode and closes the connection.
      Text = SetMode(mFormtext, "Add")
      myConn.Close()
    End Try
  End Sub
End Class
