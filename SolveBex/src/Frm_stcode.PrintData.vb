' Builds a Stimulsoft report for the stock code on the form, either as a preview or in the report
' designer. It also reloads the form's stock details when a code is typed or picked. PrintData
' opens the shared connection and fills one DataSet with three tables (Stcodemain, Stcodecount,
' Stcard). It builds each query and adapter for the provider chosen by myDatabasetype, then passes
' form label values to the report as variables. Both handlers call ShowStcode, CalcStcoderemain,
' SetStcard and SetStcardFIFO in the same order for the chosen code.
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "P" previews the report and any other value opens the designer; each mode is gated by its
    ''' own permission flag, and "N" exits before any connection work.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim rsprint As DataSet
        Dim strSql As String
        Dim strFileName As String
        Dim cmd As StiReport
        Dim ex As Exception
        Dim strParamStcode As String
        Dim strParamLocation As String
        Dim strLocationcode As String


        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If


        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL; the same value later picks the adapter type
        ' and the placeholder style, so the three switches must stay in step.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        cmd = New StiReport

        strFileName = ""
        ' Tab index 1 selects the stock card layout and every other tab selects the stock code
        ' layout; both files are read from myReportPath.
        If TabControl.SelectedIndex = 1 Then
            strFileName = myReportPath & "\Rep_stcard.mrt"
        Else
            strFileName = myReportPath & "\Rep_stcode.mrt"
        End If

        strSql = ""

        ' OleDb binds "?" markers by the order parameters are added, not by name, while the other
        ' providers match the "@" names.
        If myDatabasetype = 0 Then
            strParamStcode = "?"
            strParamLocation = "?"
        Else
            strParamStcode = "@Stcode"
            strParamLocation = "@Locationcode"
        End If
        strLocationcode = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' The connection is closed first because its ConnectionString can only be
                ' reassigned while closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Stcodemain Where Stcode =" & strParamStcode & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            ' The "@Stcode" name is also passed for OleDb, where only its position counts.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)

            rsprint = New DataSet
            ' All three fills share one DataSet under distinct table names, which RegData later
            ' hands to the report.
            myAdapter.Fill(rsprint, "Stcodemain")

            strSql = "Select * From Stcodecount  Where Stcode =" & strParamStcode & "  Order By Stitem"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)

            myAdapter.Fill(rsprint, "Stcodecount")

            strSql = "Select * From Stcard Where Stcode=" & strParamStcode & " "
            ' The date range is written into the SQL as text from SeekDate, so only the stock code
            ' and location are bound as parameters; Between includes both end dates.
            strSql = strSql & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            ' Index 0 means all locations, so neither the location condition nor its parameter is
            ' added.
            If ComboLocationSeek.SelectedIndex <> 0 Then
                strLocationcode = GetLocationcodeCard() & ""
                strSql = strSql & " And Locationcode =" & strParamLocation & " "
            End If
            strSql = strSql & " Order By Days,Times "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
            ' This repeats the condition above so that placeholders and parameters stay equal in
            ' number and order (stock code, then location), which OleDb relies on.
            If ComboLocationSeek.SelectedIndex <> 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", strLocationcode)
            End If

            myAdapter.Fill(rsprint, "Stcard")

            ' Only preview stops on a missing main record; design mode opens the designer even
            ' with empty tables, so a layout can be edited without data.
            If mChkprintdata = "P" Then
                If rsprint.Tables("Stcodemain").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If


            cmd.ScriptLanguage = StiReportLanguageType.VB
            cmd.Load(strFileName)
            ' Variables are assigned after Compile, so they are set on the compiled report
            ' instance.
            cmd.Compile()

            cmd("Companyname") = myCompanyName
            cmd("Printname") = myUserName
            cmd("Beginday") = TxtBeginday.Text
            cmd("Endday") = TxtEndday.Text
            If ComboLocationSeek.SelectedIndex = 0 Then
                cmd("Locationcode") = "ALL"
            Else
                cmd("Locationcode") = ComboLocationSeek.Text
            End If


            ' Totals come from the labels' displayed text, so the report shows whatever the form
            ' last calculated rather than values derived from rsprint.
            cmd("Costbyunit") = LbStcostbyunitdata.Text
            cmd("Totalremain") = LbTotalremaindata.Text
            cmd("Totalcost") = LbTotalalldata.Text
            cmd("Beginremain") = LbStremaindata.Text
            cmd("Nowremain") = LbRemaindata.Text
            cmd("Recivequan") = LbTotalinstockdata.Text
            cmd("Payquan") = LbTotaloutstockdata.Text

            cmd.RegData(rsprint)
            If mChkprintdata = "P" Then
                cmd.Show()
            Else
                cmd.Design()
            End If

            myConn.Close()

        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' This also runs after the early Exit Sub for a missing record, so the cursor and
            ' connection are reset on every path.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The image is copied into a new Bitmap because an image from Image.FromStream depends on its
    ''' stream, and both are disposed here; a value that is not a Byte array fails the DirectCast.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim binaryImage As Byte() = DirectCast(imageObj, Byte())
        Dim memStream As New System.IO.MemoryStream(binaryImage)

        Using (memStream)
            Using img As Image = Image.FromStream(memStream)
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    Private Sub TxtStcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtStcode.Leave

        ' A blank or whitespace-only code skips the reload, but the untrimmed text is what gets
        ' passed on.
        If Trim(TxtStcode.Text).Length > 0 Then
            ShowStcode(TxtStcode.Text)
            CalcStcoderemain(TxtStcode.Text, GetLocationcodeCard())
            SetStcard(TxtStcode.Text)
            SetStcardFIFO(TxtStcode.Text)
        End If
    End Sub


    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myForm As Frm_seekstcode
        myForm = New Frm_seekstcode
        ' "ORG" places the dialog at myScreenX, myScreenY, "FHD" centres it, and any other value
        ' keeps the dialog's own placement.
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        myForm.Dispose()
        ' After the dialog closes, myFormParameterStrA is read as the code to load; blank leaves
        ' the form unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA)
            CalcStcoderemain(myFormParameterStrA, GetLocationcodeCard())
            SetStcard(myFormParameterStrA)
            SetStcardFIFO(myFormParameterStrA)

        End If
    End Sub
End Class
