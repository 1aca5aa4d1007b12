''' <summary>
''' Members of myModule that the basic-code forms need (part "codes").
''' </summary>
Partial Public Module myModule
    ''' <summary>
    ''' Writes ProgramOption.txt beside the program from the current settings, one key=value a line
    ''' with no blank line, in the keys that Frm_main and Frm_company read back. Frm_branchcode calls
    ''' it after switching the working branch, Frm_company after saving its settings.
    ''' </summary>
    Public Sub CreateProgramOption()
        Dim mFileName As String = Application.StartupPath & "\ProgramOption.txt"
        Using mSw As New System.IO.StreamWriter(mFileName, False)
            mSw.WriteLine("Language=" & myLanguage)
            mSw.WriteLine("MachineNo=" & myMachineNo)
            mSw.WriteLine("Locationcode=" & myLocationcode)
            mSw.WriteLine("CashdrawerComport=" & myCashdrawerComport)
            mSw.WriteLine("DisplayComport=" & myDisplayComport)
            mSw.WriteLine("Sameuser=" & mySameuser)
            mSw.WriteLine("SmartcardTime=" & mySmartcardTime)
            mSw.WriteLine("BranchNo=" & myBranchNo)
            mSw.WriteLine("BranchName=" & myBranchName)
            mSw.WriteLine("Runsametaxdoc=" & myRunsametaxdoc)
            mSw.WriteLine("CusDisplay=" & myCusDisplay)
            mSw.WriteLine("CusDisplayIP=" & myCusDisplayIPAddress)
            mSw.WriteLine("FormSize=" & myFormSize)
            mSw.Close()
        End Using
    End Sub
End Module
