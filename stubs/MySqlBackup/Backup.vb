' Stands in for the MySQL backup tool that the back office starts from its Backup folder. It backs
' up the database that the program's DatabaseOption.txt (one folder up) names, with mysqldump, into
' Backup\<database>-<yyyyMMddHHmmss>.sql. The password in the option file is read back with the
' program's own ShowDecode and key. It takes no locks, so the program goes on working meanwhile.
Imports System.IO
Imports System.Reflection

Module Backup
    Function Main() As Integer
        Dim mHere As String = AppDomain.CurrentDomain.BaseDirectory
        Dim mProgram As String = Path.GetFullPath(Path.Combine(mHere, ".."))
        Dim mLines() As String = File.ReadAllLines(Path.Combine(mProgram, "DatabaseOption.txt"))
        Dim mModule As Type = Assembly.LoadFrom(Path.Combine(mProgram, "SolveBex.exe")).GetType("SolveBex.myModule")
        Dim mKey As String = CStr(mModule.GetField("myKey").GetValue(Nothing))
        Dim mPassword As String = CStr(mModule.GetMethod("ShowDecode").Invoke(Nothing, New Object() {mLines(5), mKey}))
        Dim mFile As String = Path.Combine(mHere, mLines(3) & "-" & Now.ToString("yyyyMMddHHmmss") & ".sql")
        Dim mInfo As New ProcessStartInfo("mysqldump", "--single-transaction --skip-lock-tables -h " & mLines(2) & " -u " & mLines(4) & " --result-file=""" & mFile & """ " & mLines(3)) With {.UseShellExecute = False}
        mInfo.EnvironmentVariables("MYSQL_PWD") = mPassword
        Using mDump As Process = Process.Start(mInfo)
            mDump.WaitForExit()
            Return mDump.ExitCode
        End Using
    End Function
End Module
