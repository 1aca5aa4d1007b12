' Handles the filter side of the sales report form. Radio-button handlers show or hide the date,
' code-range, group and type fields that each report option uses, and lookup buttons open modal
' search dialogs and copy back the chosen value. A refresh button loads group codes from the
' database. SetArgroupcode fills ComboArgroupcode with "ALL" plus entries in the form "code =
' description", and GetArgroupcode depends on that exact format to pull the code back out. Each
' dialog's pick is read from the shared myFormParameterStrA value after the dialog closes.
' Database access goes through the shared myConn, myCmd and mySqldr objects, whose provider is
' chosen by myDatabasetype.
Imports MySql.Data
Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the lookup dialog that matches the selected report option, so the user can pick the
    ''' end of a code range. The tests are separate Ifs rather than ElseIf, so every checked option
    ''' among them opens its own dialog in turn. For placement, "ORG" puts the dialog at myScreenX,
    ''' myScreenY and "FHD" centres it on screen; any other value leaves the dialog's default
    ''' placement.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim mySeek As New Frm_seekarcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog blocks until the lookup closes. Dispose is then needed because a form
            ' shown modally is not disposed when it is closed.
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim mySeek As New Frm_seekstcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If

        If RadioButton4.Checked = True Then
            Dim mySeek As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim mySeek As New Frm_seekusercode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If

        If RadioButton11.Checked = True Then
            Dim mySeek As New Frm_seekstcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If
        ' Two different report options share the Frm_seekarcode lookup here.
        If (RadioButton13.Checked = True) Or (RadioButton20.Checked = True) Then
            Dim mySeek As New Frm_seekarcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If
        If RadioButton16.Checked = True Then
            Dim mySeek As New Frm_seekusercode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If

        ' Runs once after all the dialog checks. Blank or whitespace-only text leaves TxtMultiend
        ' untouched; otherwise the untrimmed value is copied in.
        If Trim$(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Layout for the RadioButton20 option: the day range plus the multi begin/end code range with
    ''' its lookup buttons, with every other filter hidden. CheckedChanged fires when the button is
    ''' unchecked as well as when it is checked, so this also runs when the user leaves the option.
    ''' Clearing both range boxes and zeroing ProgressBar keeps an earlier range or progress value
    ''' from carrying over.
    ''' </summary>
    Private Sub RpSalebydayarcode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton20.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same pattern for RadioButton21, except that only the day range stays visible; the code range
    ''' is cleared and hidden along with both lookup buttons.
    ''' </summary>
    Private Sub RadioButton21_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton21.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub

    Private Sub BtnRefreshar_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshar.Click
        SetArgroupcode()
    End Sub
    ''' <summary>
    ''' Reloads ComboArgroupcode from the Argroupcode table. The provider follows myDatabasetype: 0
    ''' is OleDb, 1 is the SQL Server client and 2 is MySQL. Any other value leaves myConn and myCmd
    ''' as they were before the call.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim Str As String = ""
        Dim i As Integer
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New mysqlClient.MysqlConnection
                myCmd = New mysqlClient.MysqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New mysqlClient.MysqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Guards against a connection that is already open, since ConnectionString cannot
                ' be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Str = "Select * From Argroupcode Order by Argroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboArgroupcode.Items.Clear()
            ' "ALL" is always item 0, so the later Count > 0 test always passes and the combo
            ' starts on ALL.
            ComboArgroupcode.Items.Add("ALL")
            While mySqldr.Read
                ' Each entry is "code = description", for example "A01 = Retail". GetArgroupcode
                ' relies on the single space before "=" to cut the code back out.
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboArgroupcode.Items.Count > 0 Then
                ComboArgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Recovers the group code from the combo text by scanning right to left for "=", starting one
    ''' character before the end. Mid$ is 1-based, so for "A01 = Retail" (length 12) the "=" is
    ''' found at K = 5, and Mid$(text, 1, 3) gives "A01". The scan keeps going after a match, so
    ''' when the text holds several "=" the leftmost one decides the result. Empty text, or text
    ''' with no "=" such as "ALL", returns "".
    ''' </summary>
    Function GetArgroupcode() As String
        Dim K As Integer = 0
        Dim A As String, mR As String
        mR = ""
        K = ComboArgroupcode.Text.Length - 1
        While K > 0
            A = CStr(Mid$(ComboArgroupcode.Text, K, 1))
            If A = "=" Then
                mR = CStr(Mid$(ComboArgroupcode.Text, 1, K - 2))
            End If
            K = K - 1
        End While
        Return mR
    End Function


    ''' <summary>
    ''' Shows the code range, its lookup buttons, and the group combo with its refresh button for
    ''' the RadioButton22 option.
    ''' </summary>
    Private Sub RadioButton22_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton22.CheckedChanged
        LbArcodebegin2.Visible = True
        LbArcodeend2.Visible = True
        TxtSrcbegin.Visible = True
        TxtSrcend.Visible = True
        LbArgroupcode.Visible = True
        ComboArgroupcode.Visible = True
        BtnRefreshar.Visible = True
        BtnSrcbegin.Visible = True
        BtnSrcend.Visible = True
    End Sub

    ''' <summary>
    ''' Hides the same set of controls for RadioButton23.
    ''' </summary>
    Private Sub RadioButton23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton23.CheckedChanged
        LbArcodebegin2.Visible = False
        LbArcodeend2.Visible = False
        TxtSrcbegin.Visible = False
        TxtSrcend.Visible = False
        LbArgroupcode.Visible = False
        ComboArgroupcode.Visible = False
        BtnRefreshar.Visible = False
        BtnSrcbegin.Visible = False
        BtnSrcend.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the lookup only while RadioButton22 is checked. It then copies a non-blank
    ''' myFormParameterStrA into the range start box, whether or not a dialog was shown.
    ''' </summary>
    Private Sub BtnSrcbegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnSrcbegin.Click
        If RadioButton22.Checked = True Then
            Dim mySeek As New Frm_seekarcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If

        If Trim$(myFormParameterStrA).Length > 0 Then
            TxtSrcbegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirror of BtnSrcbegin_Click, writing to the range end box instead.
    ''' </summary>
    Private Sub BtnSrcend_Click(sender As System.Object, e As System.EventArgs) Handles BtnSrcend.Click
        If RadioButton22.Checked = True Then
            Dim mySeek As New Frm_seekarcode
            If myFormSize = "ORG" Then
                mySeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mySeek.StartPosition = FormStartPosition.CenterScreen
            End If
            mySeek.ShowDialog(Me)
            mySeek.Dispose()
        End If

        If Trim$(myFormParameterStrA).Length > 0 Then
            TxtSrcend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Runs StatisticalData, then GenChartSummaryofprofit, then GenChartMonthlysales, in that
    ''' order. If StatisticalData throws, neither chart routine is reached.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartSummaryofprofit()
        GenChartMonthlysales()
    End Sub

End Class
