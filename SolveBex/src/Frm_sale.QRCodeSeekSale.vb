' Builds the text for a payment QR code from a key=value settings file beside the program, and
' searches sale headers into a grid from which a sale can be opened. GenQRCode reads the file and
' checks the account ID length for its type. It then formats the amount, appends a CRC16 checksum
' for types 01 and 02, and stores the payee name in mQRName. SeekDataFHD opens the shared myConn
' for the configured database type and fills the grid. A grid click passes the chosen Docno to
' ShowSale.
Imports System.IO
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

#Region "หาการชำระเงินเพื่อนำไปสร้าง QR"
    'หาการชำระเงินเพื่อนำไปสร้าง QR
    Private Function GenQRCode(ByVal mGenMoney As String) As String
        Dim mFileName As String = Application.StartupPath + "\" + "PromptpayOption.txt"
        Dim sPromptFile As String
        sPromptFile = ""
        ' Cleared first so that every early return leaves no stale payee name behind.
        mQRName = ""
        If Not File.Exists(mFileName) Then
            Return ""
        End If
        Dim PID As String = "00020101021129370016A000000677010111"
        Dim AccType As String = "01"
        Dim QRCodeStr As String = ""
        Dim AccID As String = ""
        Dim CusName As String = ""
        Dim ref1 As String = ""
        Dim ref2 As String = ""

        Dim TempMoney As Decimal
        Dim CompanyId As String = "0"
        Dim NumZero As Decimal
        TempMoney = CDec(mGenMoney)
        NumZero = (TempMoney) Mod 1
        ' Each line is read as key=value, and keys match case-sensitively. Reading stops at end of
        ' file or at the first blank line, since Trim of Nothing has length 0. A line without "="
        ' has no arr(1) and raises an exception.
        Using sr As StreamReader = File.OpenText(mFileName)
            Dim s As String = sr.ReadLine
            Do While (Not (s) Is Nothing)
                Dim arr() As String = Split(s, "=")
                Dim Type As String = Trim(arr(0))
                Dim Value As String = Trim(arr(1))
                If Type = "Acctype" Then AccType = Value
                If Type = "ID" Then AccID = Value
                If Type = "Name" Then CusName = Value
                If Type = "Ref1" Then ref1 = Value
                If Type = "Ref2" Then ref2 = Value
                s = sr.ReadLine
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
        ' Account IDs must be exactly 10, 13 or 15 characters for types 01, 02 and 03. Any other
        ' type skips this check, builds no string and returns empty.
        If AccType = "01" Then
            If AccID.Length > 10 Or AccID.Length < 10 Then Return ""
        ElseIf AccType = "02" Then
            If AccID.Length > 13 Or AccID.Length < 13 Then Return ""
        ElseIf AccType = "03" Then
            If AccID.Length > 15 Or AccID.Length < 15 Then Return ""
        End If

        ' For type 01 the leading character is replaced by 0066. A 10-character ID 0123456789
        ' becomes 0066123456789, which is 13 characters like a type 02 ID and fits the fixed 13
        ' written before it.
        If AccType = "01" Then
            sPromptFile = "0066" + Mid(AccID, 2, AccID.Length - 1)
        ElseIf AccType = "02" Then
            sPromptFile = AccID
        ElseIf AccType = "03" Then
            sPromptFile = "|" + AccID
            If Trim(ref1).Length > 0 Then sPromptFile = sPromptFile + " " + ref1
            If Trim(ref2).Length > 0 Then sPromptFile = sPromptFile + " " + ref2
        End If

        ' Fractional amounts are rounded to two places. The two-digit length field comes from the
        ' printed amount: 150.50 prints as 6 characters, giving 06, while a 10-character amount
        ' gives 10.
        If NumZero > 0 Then
            Dim Num As Decimal
            Num = Math.Round(TempMoney, 2)
            Dim L As Integer = Num.ToString.Length
            If L > 9 Then
                CompanyId = CStr(L)
            Else
                CompanyId = CompanyId & L
            End If

            If AccType = "01" Or AccType = "02" Then
                QRCodeStr = PID + AccType + "13" + sPromptFile + "5802TH54" + CompanyId + CStr(Math.Round(TempMoney, 2)) + "53037646304"
            ElseIf AccType = "03" Then
                ' Type 03 writes the amount with its separator removed, so 150.50 becomes 15050.
                QRCodeStr = sPromptFile + " " + TempMoney.ToString.Split(".")(0) + TempMoney.ToString.Split(".")(1)
            End If
        Else
            Dim L As Integer = TempMoney.ToString.Length
            If L > 9 Then
                CompanyId = CStr(L)
            Else
                CompanyId = CompanyId & L
            End If
            If AccType = "01" Or AccType = "02" Then
                QRCodeStr = PID + AccType + "13" + sPromptFile + "5802TH54" + CompanyId + CStr(TempMoney) + "53037646304"
            ElseIf AccType = "03" Then
                ' A whole amount such as 100 gets 00 appended, giving 10000, the same
                ' cents-included form as the fractional branch.
                QRCodeStr = sPromptFile + " " + CStr(TempMoney) + "00"
            End If
        End If
        Dim crcCalc As CRC16CCITT = New CRC16CCITT(CRC16CCITT.InitialCRCValue.NonZero1)
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(QRCodeStr)
        ' The checksum covers the whole string, including its fixed tail, and is appended as four
        ' uppercase hex digits. Type 03 strings carry none.
        If AccType = "01" Or AccType = "02" Then QRCodeStr = QRCodeStr + Format(crcCalc.ComputeCheckSum(bytes), "X4")
        mQRName = CusName
        Return QRCodeStr
    End Function
#End Region
    'แบบ FHD
    Private Sub BtnSeeksale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeeksale.Click
        ' Runs the sale header search with the current filter fields.
        SeekDataFHD()
    End Sub


    'ข้อมูลแบบ FHD
    Private Sub SeekDataFHD()
        Dim ds As DataSet
        Dim strFindData As String = ""
        Cursor.Current = Cursors.WaitCursor
        ' The values 0, 1 and 2 select the OleDb, SQL Server and MySQL providers. The connection
        ' is reopened with myStrConn on each search.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand()
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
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
            strFindData = "Select * From Salehead Where Salestatus = 'X' "
            Dim seekParam As String = "@Seek"
            ' OleDb only supports positional ? markers, so the search value is added once per
            ' marker below. The named @Seek is added once and used twice.
            If myDatabasetype = 0 Then seekParam = "?"
            Dim hasSeek As Boolean = Trim(TxtSeeksale.Text) <> ""
            Dim seekValue As String = "%" + TxtSeeksale.Text + "%"
            ' Blank search text filters by the date range instead. Any text matches as a substring
            ' of Docno or Arname, ignoring dates.
            If Trim(TxtSeeksale.Text) = "" Then
                strFindData += " And Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
            Else
                strFindData += " And (Docno Like " + seekParam + " or Arname Like " + seekParam + ")"
            End If
            strFindData += " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter()
                    Dim oleCmd As New OleDb.OleDbCommand(strFindData, myConn)
                    If hasSeek Then
                        oleCmd.Parameters.AddWithValue("?", seekValue)
                        oleCmd.Parameters.AddWithValue("?", seekValue)
                    End If
                    With myAdapter
                        .SelectCommand = oleCmd
                    End With
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    Dim sqlCmd As New SqlClient.SqlCommand(strFindData, myConn)
                    If hasSeek Then sqlCmd.Parameters.AddWithValue("@Seek", seekValue)
                    With myAdapter
                        .SelectCommand = sqlCmd
                    End With
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mySqlCmd As New MySql.Data.MySqlClient.MySqlCommand(strFindData, myConn)
                    If hasSeek Then mySqlCmd.Parameters.AddWithValue("@Seek", seekValue)
                    With myAdapter
                        .SelectCommand = mySqlCmd
                    End With
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Salehead")
            GridControlSeeksale.DataSource = ds.Tables("Salehead")
            myConn.Close()
        Catch ex As Exception
            ' Errors are shown with the mErrorMsg prefix, and the connection is closed on this
            ' path too. The cursor is restored in Finally either way.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only empties the box; the grid keeps its rows until the next search.
        TxtSeeksale.Text = ""
    End Sub
    Private Sub GridViewSeeksale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeeksale.Click
        ' Guarded so that a click on an empty grid does not read a missing row. The focused row's
        ' Docno is then loaded through ShowSale.
        If GridViewSeeksale.RowCount > 0 Then
            TxtDocno.text = GridViewSeeksale.GetFocusedRowCellValue("Docno")
            ShowSale(TxtDocno.Text)
        End If
    End Sub

End Class
