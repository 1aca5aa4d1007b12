' Searches a head table for documents in one of five ways and limits every search to the current
' branch: by a date range on Days, by name, by code, by Docno, or by a date range on a second date
' column. The results go into a grid, and double-clicking a row hands its Docno back through the
' shared myFormParameterStrA before closing. On load, the form applies its language file, resets
' the controls, and runs a search at once when mySeekauto is "Y". SeekData picks the connection,
' adapter and parameter style from myDatabasetype. The radio button handlers switch between the
' text box and the date pickers.
Imports System.IO

Imports Stimulsoft.Report

Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing.Graphics

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb

Imports MySql.Data.MySqlClient

Imports Microsoft.Office.Interop

Public Class Frm_seekpo

#Region "Variable AND Structure"

    ''' <summary>
    ''' Default prefix for the search error message box; a MSG line flagged ERR in the language file
    ''' replaces it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The head table searched, its name and code columns (RadioButton2 and 3) and the second date
    ''' column (RadioButton5). The forms that inherit this one set them in their Sub New.
    ''' </summary>
    Protected mSeekTable As String = "Pohead"
    Protected mSeekName As String = "Apname"
    Protected mSeekCode As String = "Apcode"
    Protected mSeekDay As String = "Sendday"

#End Region

    ''' <summary>
    ''' myFormParameterStrA is emptied before any search, so a caller reading it after the form
    ''' closes gets an empty string unless a row was double-clicked.
    ''' </summary>
    Private Sub Frm_seekpo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ClearText()

        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If

    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns next to the executable, one comma-separated entry per
    ''' line, and sends each line to a helper chosen by its first field; if the file is missing, the
    ''' designer text stays.
    ''' </summary>
    Sub SetLanguage()
        Dim LanguageFile As String
        Dim readFile As StreamReader
        Dim readLine As String
        Dim splitLine() As String
        Dim Flag As String

        LanguageFile = Application.StartupPath + "\Language\" + Me.Name + ".ns"
        If IO.File.Exists(LanguageFile) = False Then
            Exit Sub
        End If

        readFile = File.OpenText(LanguageFile)

        Using readFile
            readLine = readFile.ReadLine
            Do Until readLine Is Nothing
                splitLine = Split(readLine, ",")
                Flag = Trim(splitLine(0))
                If Flag = "LAB" Or Flag = "BTN" Or Flag = "CHB" Or Flag = "TOT" Or Flag = "GRB" Or Flag = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, splitLine)
                End If
                If Flag = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, splitLine)
                End If
                If Flag = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, splitLine)
                End If
                If Flag = "FRM" Then
                    Call ShowLangForm(Me, splitLine)
                End If
                If Flag = "TST" Or Flag = "TSP" Then
                    Call ShowLangToolStrip(Me, splitLine)
                End If
                If Flag = "GRD" Then
                    Call ShowLangGrid(Me, GridView, splitLine)
                End If
                If Flag = "MSG" Then
                    ' Of the MSG entries, only ERR is used, and it replaces mErrorMsg.
                    If splitLine(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(splitLine(1), splitLine)
                    End If
                End If
                readLine = readFile.ReadLine
                ' Trim of Nothing gives an empty string in Visual Basic, so this check ends the
                ' loop both at end of file and at the first blank line; entries after a blank line
                ' are never read.
                If Trim(readLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            readFile.Close()
        End Using
    End Sub

    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Setting Checked does not raise RadioButton1's Click handler, so the date-range layout is set
    ''' here directly as well.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
        RadioButton1.Checked = True
        TxtBegin.Focus()
    End Sub
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' Value 0 gives OLE DB, 1 gives SQL Server and 2 gives MySQL; the same value picks the adapter
    ''' type further down.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mySQL As String = ""
        Dim mySeekParam As String = "@SeekText"
        ' OLE DB matches placeholders by position with "?", while the other two providers bind the
        ' named @SeekText.
        If myDatabasetype = 0 Then
            mySeekParam = "?"
        End If
        If RadioButton1.Checked = True Then
            ' Only the text modes use a parameter; the date modes embed whatever SeekDate returns
            ' straight into the SQL.
            mySQL = "Select * From " + mSeekTable + " Where Days Between " + SeekDate(TxtBegin.DateTime) + " And " + SeekDate(TxtEnd.DateTime) + " "
        End If
        If RadioButton2.Checked = True Then
            mySQL = "Select * From " + mSeekTable + " Where " + mSeekName + " Like " + mySeekParam + " "
        End If
        If RadioButton3.Checked = True Then
            mySQL = "Select * From " + mSeekTable + " Where " + mSeekCode + " Like " + mySeekParam + " "
        End If
        If RadioButton4.Checked = True Then
            mySQL = "Select * From " + mSeekTable + " Where Docno Like " + mySeekParam + " "
        End If
        If RadioButton5.Checked = True Then
            mySQL = "Select * From " + mSeekTable + " Where " + mSeekDay + " Between " + SeekDate(TxtBegin.DateTime) + " And " + SeekDate(TxtEnd.DateTime) + " "
        End If
        ' This is appended to whichever Where clause was built, so each mode is also filtered to
        ' myBranchNo.
        mySQL = mySQL + " And BranchNo = '" + myBranchNo + "' "
        ' Rows are always ordered by Days and then Docno, even in the name, code or second-date
        ' modes.
        mySQL = mySQL + " Order By Days,Docno"
        Try
            With myConn
                ' myConn is shared, so any connection still open is closed before the connection
                ' string is set again.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            ' The search text is wrapped in % on both sides to make a contains match; for example,
            ' typing 123 matches a Docno of PO-1234 but not PO-1243.
            If RadioButton2.Checked Or RadioButton3.Checked Or RadioButton4.Checked Then
                myAdapter.SelectCommand.Parameters.AddWithValue(mySeekParam, "%" + TxtSeek.Text + "%")
            End If
            Dim DS As New DataSet
            ' The table is filled under the name mSeekTable, which is the key used on the next
            ' line to fetch it.
            myAdapter.Fill(DS, mSeekTable)
            ' The grid does not add columns from the data, so only the fields named in its columns
            ' are shown.
            GridControl.DataSource = DS.Tables(mSeekTable)
            myConn.Close()
        Catch ex As Exception
            ' The message shows the localized prefix followed by the provider's text, and the
            ' connection is closed on both the success and failure paths.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' On an empty grid the form closes without setting myFormParameterStrA, so the caller receives
    ''' the empty string set on load.
    ''' </summary>
    Private Sub GridView_DoubleClick(sender As Object, e As EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab keystrokes; F4 clears,
    ''' F7 searches and F9 closes, matching the toolbar actions.
    ''' </summary>
    Private Sub Frm_seekpo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' For any version other than SS, Ctrl+L opens the language editor with this form's
            ' name passed in myFormParameterStrA. The value is cleared afterwards so the form name
            ' is not later read as a selected Docno.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                ' ORG places the dialog at the stored screen coordinates, and FHD centres it
                ' instead.
                If myFormSize = "ORG" Then
                    frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    frm.StartPosition = FormStartPosition.CenterScreen
                End If
                frm.ShowDialog()
                frm.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekpo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled because KeyDown has already turned Enter into a
        ' Tab.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' RadioButton1 and RadioButton5 show the two date pickers, while RadioButtons 2 to 4 show the
    ''' single text box. Every switch also empties the text and resets both dates to today.
    ''' </summary>
    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
    ''' <summary>
    ''' Name search uses the column in mSeekName, whose default is Apname.
    ''' </summary>
    Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
    ''' <summary>
    ''' Code search uses the column in mSeekCode, whose default is Apcode.
    ''' </summary>
    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    ''' <summary>
    ''' Document-number search always uses the Docno column, whatever table mSeekTable names.
    ''' </summary>
    Private Sub RadioButton4_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    ''' <summary>
    ''' Second-date search uses the column in mSeekDay, whose default is Sendday, in place of Days.
    ''' </summary>
    Private Sub RadioButton5_Click(sender As Object, e As EventArgs) Handles RadioButton5.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
End Class
