Imports System.IO
Imports System.Globalization

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' These open the lookup forms; their bodies are in Frm_main.lookups.vb.
    Partial Private Sub ShowLanguageForm()
    End Sub
    Partial Private Sub ShowSnForm()
    End Sub
    Partial Private Sub ShowLotnumberForm()
    End Sub

    ' Set while ShowSN adds the serial it found, so the serial-number list does not open for it.
    Dim mSNScan As Boolean = False

    ' The edition of this build: Server (S) works on SQL Server or MySQL; no branch work.
    Private Sub ReadEdition()
        myEdition = "S"
        myVersion = "ST"
        myVersionNo = "1"
        mySID = "OB"
        mySN = "100-200-300-400"
        myWorkBranch = "N"
    End Sub

    ' Takes the database type from line 1 of DatabaseOption.txt, so that what runs before the
    ' login timer (language, permissions) knows it.
    Private Sub ReadDatabaseOptionFile()
        Dim mFile As String = Application.StartupPath & "\DatabaseOption.txt"
        If Not File.Exists(mFile) Then Exit Sub
        Try
            Dim mLines() As String = File.ReadAllLines(mFile)
            If mLines.Length > 0 Then
                If mLines(0) = "0" Then myDatabasetype = 0
                If mLines(0) = "1" Then myDatabasetype = 1
                If mLines(0) = "2" Then myDatabasetype = 2
            End If
        Catch
        End Try
    End Sub

    ' The key file lives beside the program.
    Private Sub SetFilepath()
        myFilepath = Application.StartupPath & "\"
    End Sub

    ' A new key file holds no activation, so the login asks for the key (Frm_login.ModifyFile
    ' writes it once the key is right).
    Private Sub CreateFile(ByVal xFile As String)
        Dim mFiles As String = myFilepath & xFile
        Try
            If Not File.Exists(mFiles) Then
                Using sw As StreamWriter = File.CreateText(mFiles)
                    sw.WriteLine(mySID)
                    sw.Close()
                End Using
            End If
        Catch
        End Try
    End Sub

    ' Activation stands when line 1 of the key file is the line Frm_login.ModifyFile writes for
    ' this S/N; anything else leaves myActivate "Y" (the key is asked at login).
    Private Sub ReadFile(ByVal xFile As String)
        Dim mFiles As String = myFilepath & xFile
        myActivate = "Y"
        Try
            If Not File.Exists(mFiles) Then Exit Sub
            Dim mLine As String
            Using sr As StreamReader = File.OpenText(mFiles)
                mLine = sr.ReadLine()
                sr.Close()
            End Using
            Dim mSns As String = Mid(Trim(mySN), 1, 3) & Mid(Trim(mySN), 5, 3) & Mid(Trim(mySN), 9, 3) & Mid(Trim(mySN), 13, 3)
            Dim mMain As String = "ProgrambyPrisarix1999since99" & mSns & "-okactivate22062520160907"
            Dim mEncrypt As String = ""
            For i As Integer = 1 To mMain.Length
                mEncrypt = mEncrypt & Chr(AscW(Mid(mMain, i, 1)) + 13)
            Next
            If mLine = mEncrypt Then myActivate = "N"
        Catch
            myActivate = "Y"
        End Try
    End Sub

    ' The status bar shows the keyboard's input language (Frm_keyboard starts in the same one).
    Private Sub ShowLang()
        If InputLanguage.CurrentInputLanguage.Culture.TwoLetterISOLanguageName = "th" Then
            LangStatus.Text = "TH"
        Else
            LangStatus.Text = "EN"
        End If
    End Sub

    ' A scanned serial number: when the code is a serial in stock (Stcard.Inseries with SNstatus
    ' "Y", at this till's location unless myWorkBranch is "N"), its item is added as a line
    ' carrying that serial, and mChkFoundStcode tells SeekStcode not to look for a barcode.
    Private Sub ShowSN(ByVal mCode As String)
        Dim mStcode As String = ""
        Dim mSqlstr As String
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlstr = "Select * From Stcard Where Inseries = " & SqlParamMarker(0) & " And SNstatus = 'Y' "
            If myWorkBranch <> "N" Then
                mSqlstr = mSqlstr & "And Locationcode = " & SqlParamMarker(1) & " "
                BindSqlParams(myCmd, mCode, myLocationcode)
            Else
                BindSqlParams(myCmd, mCode)
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStcode = mySqldr.Item("Stcode")
                myFormParameterStrA = mySqldr.Item("Inseries")
                myFormParameterStrB = mySqldr.Item("Locationcode")
                myFormParameterStrC = mySqldr.Item("Stcarditem")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            myConn.Close()
            Exit Sub
        End Try
        If mStcode.Length = 0 Then Exit Sub
        mChkFoundStcode = True
        mSNScan = True
        Try
            ShowStBarcode(mStcode, 1, 0, "Normal", "Normal", 0)
        Finally
            mSNScan = False
        End Try
    End Sub

End Class
