' Prepares the sales-analysis form when it opens: it applies captions from language files, checks
' the user's rights for this form, sizes the layout and clears the inputs. The load handler sets
' the order of these calls. SetLanguage reads the language file for the standard layout.
' Formsizemode switches between the standard layout and the FHD layout, and the FHD branch pulls
' in a second language file with SetLanguageFHD. CleckPermission opens a provider-specific
' connection, reads one Permission row and disables toolbar actions or closes the form. Each
' routine shares state through module-level fields such as myConn, myCmd and the message strings.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports VB = Microsoft.VisualBasic
Imports system.io
Imports system.Security
Imports DevExpress.XtraGrid
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors
Imports DevExpress
Imports DevExpress.XtraCharts
Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repsaleanalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '##Check User Permission
        Call CreateLanguageFileNoGrid(Me, TabControl)
        ' Captions are applied before the permission check so that mErrorMsg is already loaded
        ' from the language file if the query fails.
        Call SetLanguage()
        ' This is taken after SetLanguage, so it holds the caption as set by the language file
        ' rather than the designer text.
        mFormtext = Me.Text
        ' The form size is set after the permission check, so the layout and chart setup still run
        ' even when the form has been queued to close.
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()

    End Sub
    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" are handled. Any other value keeps the designer size and leaves
        ' TabControlFHD as the designer set it.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New System.Drawing.Point(6, 498)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)

        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New System.Drawing.Point(6, 768)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 756)
            ' A year below 2500 gets 543 added before display, so 2024 shows as 2567. A year of
            ' 2500 or more is shown as is. The year is pre-filled only in the FHD layout.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If
            Call ClearChart()
            ' The FHD captions are loaded here rather than from the load handler, so they apply
            ' only when the FHD layout is active.
            Call SetLanguageFHD()

        End If
    End Sub
    Private Sub SetLanguage()
        Dim strLine As String
        Dim strName, strValue As String
        Dim sp() As String, Path As String

        'Set text from Language file
        Path = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' With no language file, the designer captions and the message fields are left unchanged.
        If Not File.Exists(Path) Then
            Exit Sub
        Else
            Using sr As System.IO.StreamReader = System.IO.File.OpenText(Path)
                strLine = sr.ReadLine '# File Version
                ' The combos are emptied before reading, so the CMB lines refill them instead of
                ' adding to any existing items.
                ComboSaletype.Items.Clear()
                ComboTaxtype.Items.Clear()
                ComboTop.Items.Clear()
                While strLine IsNot Nothing
                    ' Each line is comma-split. The first field is a tag that picks which helper
                    ' applies the remaining fields to the controls under TabControl.
                    sp = Split(strLine, ",")
                    strName = Trim(sp(0))
                    If strName = "LAB" Or strName = "BTN" Or strName = "CHB" Or strName = "TOT" Or strName = "GRB" Or strName = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, sp)
                    End If
                    If strName = "RBT" Then
                        Call ShowLangRadio(Me, TabControl, sp)
                    End If
                    If strName = "CMB" Then
                        Call ShowLangCombo(Me, TabControl, sp)
                    End If
                    If strName = "FRM" Then
                        Call ShowLangForm(Me, sp)
                    End If
                    If strName = "TST" Or strName = "TSP" Then
                        Call ShowLangToolStrip(Me, sp)
                    End If

                    ' MSG lines are matched on their second field, and the text is kept in form
                    ' fields for later message boxes rather than applied to a control.
                    If strName = "MSG" Then
                        If sp(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(sp(1), sp)
                        If sp(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(sp(1), sp)
                        If sp(1) = "DUP" Then mDupMsg = ShowLangMSG(sp(1), sp)
                        If sp(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(sp(1), sp)
                        If sp(1) = "ERR" Then mErrorMsg = ShowLangMSG(sp(1), sp)

                    End If

                    strLine = sr.ReadLine
                    ' Reading stops at end of file or at the first blank line, because VB's Trim
                    ' turns Nothing into an empty string. Lines after a blank line are ignored.
                    If Trim(strLine).Length = 0 Then
                        Exit While
                    End If

                End While
                sr.Close()
            End Using

        End If
    End Sub
    Private Sub SetLanguageFHD()
        Dim strLine As String
        Dim strName, strValue As String
        Dim sp() As String, Path As String
        Dim i As Int32 = 0
        Dim mCboLang As String = ""

        'Set text from Language file
        Path = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(Path) Then
            Exit Sub
        Else
            Using sr As System.IO.StreamReader = System.IO.File.OpenText(Path)
                strLine = sr.ReadLine '# File Version
                While strLine IsNot Nothing
                    sp = Split(strLine, ",")
                    strName = Trim(sp(0))
                    If strName = "LAB" Or strName = "BTN" Or strName = "CHB" Or strName = "TOT" Or strName = "GRB" Or strName = "TAB" Then
                        Call ShowLangText(Me, TabControlFHD, ToolTip, sp)
                    End If
                    If strName = "RBT" Then
                        Call ShowLangRadio(Me, TabControlFHD, sp)
                    End If
                    If strName = "CMB" Then
                        Call ShowLangCombo(Me, TabControlFHD, sp)
                    End If
                    If strName = "FRM" Then
                        Call ShowLangForm(Me, sp)
                    End If
                    If strName = "TST" Or strName = "TSP" Then
                        Call ShowLangToolStrip(Me, sp)
                    End If
                    strLine = sr.ReadLine
                    If Trim(strLine).Length = 0 Then
                        Exit While
                    End If

                End While
                sr.Close()
            End Using
            ' These labels and chart titles are set after the file is read, so they override any
            ' text the file gave them. They are only set when the FHD language file exists,
            ' because this block sits inside the Else branch. Any language other than "TH" gets
            ' the English text.
            If myLanguage = "TH" Then
                LbGrandtotal.Text = "ยอดขายประจำปี"
                LbCashsale.Text = "ยอดขายสด"
                LbCreditsale.Text = "ยอดขายเชื่อ"
                LbOthersale.Text = "ยอดขายอื่นๆ"
                LbSaleyear.Text = "ข้อมูลประจำปี"
                ChartProfit.Titles(0).Text = "สรุปกำไร / ขาดทุนประจำปี"
                ChartTopcustomer.Titles(0).Text = "สรุป 5 อันดับลูกค้าที่ให้กำไรสูงสุด"

            Else
                LbGrandtotal.Text = "Annual Sales"
                LbCashsale.Text = "Cash Sales"
                LbCreditsale.Text = "Credit Sales"
                LbOthersale.Text = "Orther Sales"
                LbSaleyear.Text = "Yearly Data"
                ChartProfit.Titles(0).Text = "Profit and Loss Summary"
                ChartTopcustomer.Titles(0).Text = "Top profit analysis by customer"


            End If

        End If
    End Sub
    Private Sub CleckPermission()
        ' The concrete connection and command types follow the database type. A value outside 0 to
        ' 2 keeps whatever objects myConn and myCmd already held.
        Select Case myDatabasetype
            Case 0 '# Microsoft Access 
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 '# SQL Server
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 '# My SQL

                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim myStr As String = ""
        Dim MyFormName As String
        MyFormName = Me.Name

        Try
            '##Query Permission
            With myConn
                ' The connection is closed before its connection string is reassigned, because
                ' ADO.NET does not allow changing it while the connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParamUser As String = "@Usercode"
            Dim mParamForm As String = "@Formname"
            ' For the Access type the placeholders become positional "?" markers. They are then
            ' bound by the order in which the parameters are added below, user code first and form
            ' name second, so that order must match the SQL.
            If myDatabasetype = 0 Then
                mParamUser = "?"
                mParamForm = "?"
            End If
            myStr = "Select * From Permission Where Usercode=" & mParamUser & " "
            myStr = myStr & "And Formname=" & mParamForm
            With myCmd

                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", MyFormName)
                mySqldr = .ExecuteReader
            End With
            '### Check Can Open 'Y'
            mySqldr.Read()
            ' If there is no Permission row, the rights fields keep their earlier values and every
            ' toolbar button stays enabled. Values are upper-cased, so "n" also counts as a
            ' denial.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is queued through BeginInvoke, so it runs after the load handler
                    ' returns instead of closing the form from inside its own Load event.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()
        Catch ex As Exception
            ' The localized error prefix is joined directly to the exception text. The connection
            ' is closed on both the success path and the failure path.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ' Clear just reuses the same reset that the load handler calls last.
        Call ClearText()
    End Sub
End Class
