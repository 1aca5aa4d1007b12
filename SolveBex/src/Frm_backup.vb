Imports System.Data.SqlClient

' Backs up the database of myStrConn to the file chosen here. The main form opens it only when
' myDatabasetype is not 2 (MySQL starts Backup\MySqlBackup.exe instead): an Access database
' (type 0) is copied as its .mdb file, a SQL Server database (type 1) is written by BACKUP DATABASE.
Public Class Frm_backup
    ''' <summary>
    ''' These default messages are kept unless myLanguage is not "TH", in which case Load replaces
    ''' them with English text.
    ''' </summary>
    Dim mSaveMsg As String = "สำรองข้อมูลเรียบร้อย"
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_backup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            Me.Text = "Backup data"
            LbBackupfile.Text = "Backup file"
            BtnBackup.Text = "Backup (F2)"
            BtnExit.Text = "Exit (F9)"
            mSaveMsg = "Backup completed"
            mErrorMsg = "Error : "
        End If
        If myDatabasetype = 0 Then
            ' The name is stamped to the minute, so two backups in the same minute get the same
            ' path, and the copy below overwrites the earlier file.
            TxtBackupfile.Text = Application.StartupPath & "\Backup\Backup" & Format(Now, "yyyyMMddHHmm") & ".mdb"
        Else
            ' Any type other than 0, including 1, gets a .bak name.
            TxtBackupfile.Text = Application.StartupPath & "\Backup\Backup" & Format(Now, "yyyyMMddHHmm") & ".bak"
        End If
    End Sub

    Private Sub BackupData()
        ' A blank path returns at once without any message.
        If Trim(TxtBackupfile.Text).Length = 0 Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim mBuilder As New System.Data.Common.DbConnectionStringBuilder
            mBuilder.ConnectionString = myStrConn
            If myDatabasetype = 0 Then
                ' The Data Source entry of the connection string is used as the .mdb path, and the
                ' True argument lets the copy replace an existing file.
                System.IO.File.Copy(mBuilder("Data Source"), TxtBackupfile.Text, True)
            End If
            If myDatabasetype = 1 Then
                Using mConn As New SqlConnection(myStrConn)
                    mConn.Open()
                    ' An object name cannot be a parameter, so the database name from Initial
                    ' Catalog is put into the SQL text in brackets. The disk path goes in as a
                    ' parameter and is resolved by SQL Server on its own file system.
                    Dim mCmd As New SqlCommand("BACKUP DATABASE [" & mBuilder("Initial Catalog") & "] TO DISK = @Diskfile", mConn)
                    mCmd.Parameters.AddWithValue("@Diskfile", TxtBackupfile.Text)
                    mCmd.ExecuteNonQuery()
                    mConn.Close()
                End Using
            End If
            MessageBox.Show(mSaveMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any failure, such as a missing source file or a rejected BACKUP statement, lands
            ' here with the mErrorMsg prefix.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SaveFileDialog.FileName = TxtBackupfile.Text
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then TxtBackupfile.Text = SaveFileDialog.FileName
    End Sub

    Private Sub BtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackup.Click
        BackupData()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_backup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then BackupData()
        If e.KeyCode = Keys.F9 Then Me.Close()
    End Sub
End Class
