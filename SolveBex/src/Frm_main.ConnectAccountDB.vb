' Reads the accounting database options file from the application folder, builds a connection
' string for an Access (OLE DB), SQL Server or MySQL database, and opens and closes a connection
' to test it. The result appears in the AccountLinkStatus label. The string and connection object
' go to the form fields myAccStrConn and myAccConn. The ninth line of the file also overwrites the
' shared mySQLServerVersion. A resize handler turns the maximize button into a toggle between two
' custom form sizes.
Imports System.IO
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' Connection status line

    Public Sub ConnectAccountDB()
        ' Each line of the file is read by its position: type, Access file, data source, catalog,
        ' user, password, server type, login mode, SQL Server version.
        Dim account_file_option As String = Application.StartupPath & "\AccountDatabaseOption.txt"
        Dim d_accessfile As String = ""
        Dim d_datasource As String = ""
        Dim d_initialcatalog As String = ""
        Dim d_userid As String = ""
        Dim d_password As String = ""
        Dim d_combinewinlogin As String = "S"
        Dim d_srvtype As String = ""
        ' The accounting database's own type; myDatabasetype stays the main database's.
        Dim mAccDatabasetype = myDatabasetype
        ' If the file is missing, the method returns before anything changes, so myAccStrConn,
        ' myAccConn and the status label keep their earlier values.
        Dim myFileOpen As Boolean = File.Exists(account_file_option)
        If myFileOpen = False Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim objReader As StreamReader = File.OpenText(account_file_option)
        Try
            Dim count As Integer = 0
            Dim line As String = objReader.ReadLine()
            While (Not line Is Nothing)
                If count = 0 Then
                    ' A first line other than "0", "1" or "2" takes the main database's type.
                    If line = "0" Then
                        mAccDatabasetype = 0
                    End If
                    If line = "1" Then
                        mAccDatabasetype = 1
                    End If
                    If line = "2" Then
                        mAccDatabasetype = 2
                    End If
                End If
                If count = 1 Then
                    d_accessfile = line
                End If
                If count = 2 Then
                    d_datasource = line
                End If
                If count = 3 Then
                    d_initialcatalog = line
                End If
                If count = 4 Then
                    d_userid = line
                End If
                If count = 5 Then
                    d_password = line
                End If
                If count = 6 Then
                    If line = "0" Then
                        d_srvtype = 0
                    Else
                        d_srvtype = 1
                    End If
                End If
                If count = 7 Then
                    d_combinewinlogin = line
                End If
                ' This is a shared field, so the options file also changes the SQL Server version
                ' that other code in the form sees.
                If count = 8 Then
                    mySQLServerVersion = line
                End If
                line = objReader.ReadLine()
                count += 1
            End While
            objReader.Close()
        Finally
            If Not (objReader Is Nothing) Then
                ' The reader is closed inside the loop's Try and disposed again in Finally, so the
                ' file is released even when reading throws.
                DirectCast(objReader, IDisposable).Dispose()
            End If
        End Try
        If mAccDatabasetype = 0 Then
            myAccStrConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & d_accessfile
        End If
        If mAccDatabasetype = 1 Then
            If d_combinewinlogin = "S" Then
                Dim Lsign As Integer = 0
                For i As Integer = 0 To 9 Step 1
                    If Mid(d_datasource, 1, 1) = CStr(i) Then
                        Lsign = 1
                    End If
                Next i
                If Mid(d_datasource, 5, 1) = ":" Then
                    Lsign = 1
                End If
                If Lsign = 0 Then
                    myAccStrConn = "Data Source=" & d_datasource & ";" & _
                                   "Initial Catalog=" & d_initialcatalog & ";"
                    myAccStrConn = myAccStrConn & "Persist Security Info=True;" & _
                                                  "User ID=" & d_userid & ";" & _
                                                  "Password=" & d_password
                Else
                    ' LAN server add port
                    myAccStrConn = "Data Source=" & d_datasource & ",1433;" & _
                                    "Network Library=DBMSSOCN;"
                    myAccStrConn = myAccStrConn & "Initial Catalog=" & d_initialcatalog & ";" & _
                                                  "User ID=" & d_userid & ";" & _
                                                  "Password=" & d_password & ";"
                End If
            Else
                ' Any login mode other than "S" uses Windows integrated authentication and ignores
                ' the user and password. A file with fewer than eight lines keeps the default "S".
                myAccStrConn = "Data Source=" & d_datasource & ";"
                myAccStrConn = myAccStrConn & "Initial Catalog=" & d_initialcatalog & ";"
                myAccStrConn = myAccStrConn & "integrated Security=SSPI;"
                myAccStrConn = myAccStrConn & "Persist Security info=False;"
                myAccStrConn = myAccStrConn & "Trusted_Connection=Yes;"
            End If
        End If
        If mAccDatabasetype = 2 Then
            ' MySQL always uses the fixed port 3306; the data source line supplies only the host.
            myAccStrConn = "Server=" & d_datasource & ";Port=3306;Database=" & d_initialcatalog & ";"
            myAccStrConn = myAccStrConn & "Uid=" & d_userid & ";Pwd=" & d_password & ";"
        End If
        Try
            Select Case mAccDatabasetype
                Case 0
                    ' A new provider object is created for each call, so the field's type matches
                    ' the selected database.
                    myAccConn = New OleDb.OleDbConnection
                Case 1
                    myAccConn = New SqlClient.SqlConnection
                Case 2
                    myAccConn = New MySql.Data.MySqlClient.MySqlConnection
            End Select
            ' If mAccDatabasetype is outside 0 to 2, no new object is made and the previous
            ' connection is reused. It is closed first because the connection string cannot be
            ' changed while it is open.
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' The connection is opened only to prove the settings work. It is closed at once, and
            ' callers are expected to open it again later using myAccStrConn.
            myAccConn.Close()
            AccountLinkStatus.ForeColor = Color.Green
            AccountLinkStatus.Text = "Accounting Connect : OK ! ( " & myLinkaccount & " )"
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            AccountLinkStatus.ForeColor = Color.Red
            AccountLinkStatus.Text = "Accounting Connect : No !"
            ' On failure, the connection string is replaced with "N" instead of the unusable
            ' settings.
            myAccStrConn = "N"
        End Try
        ' Resetting here covers the failure path, which skips the reset inside Try.
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Maximize is cancelled and the window goes back to Normal. mFormSizeStatus then alternates
    ''' the size: from False, SetFormMax runs and the flag becomes True, and the next maximize calls
    ''' SetFormMin. Other resizes do nothing.
    ''' </summary>
    Private Sub Frm_main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            If mFormSizeStatus Then
                SetFormMin()
                mFormSizeStatus = False
            Else
                SetFormMax()
                mFormSizeStatus = True
            End If
        Else
            Exit Sub
        End If
    End Sub
















End Class
