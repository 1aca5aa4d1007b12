' Loads one branch's company settings from the Company table into this form and provides the
' keyboard and toolbar paths that save or close it. ShowCompany builds a provider-specific
' connection and command from myDatabasetype, queries by myBranchNo, and copies the first row into
' text boxes and combos, turning stored codes into combo indexes. Enter, Down and Up move focus,
' F2 and the Save button both go through SaveData, and F9 and the Exit button close the form. The
' connection, command and reader are held in shared fields that ShowCompany reassigns.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class Frm_company
    Inherits System.Windows.Forms.Form

    Private Sub ShowCompany()
        ' Case 0 is OLE DB, 1 is SQL Server and 2 is MySQL; any other value leaves myConn and
        ' myCmd holding whatever objects they already had.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Try
            With myConn
                ' An open connection is closed first because its ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim myParamName As String = "@BranchNo"
            ' OLE DB uses positional "?" placeholders instead of named parameters, so the same
            ' string serves as both the placeholder and the parameter name.
            If myDatabasetype = 0 Then myParamName = "?"
            mySql = "Select * From Company Where BranchNo = " & myParamName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue(myParamName, myBranchNo)

                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row; only that row is used, and HasRows decides whether any
            ' fields are filled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtCompanyname.Text = mySqldr.Item("Companyname") 
                TxtCompanyshortname.Text = mySqldr.Item("Companyshortname") 
                TxtCompanybranchcode.Text = mySqldr.Item("Companybranchcode") 
                TxtCompanyaddr1.Text = mySqldr.Item("Companyaddr1") 
                TxtCompanyaddr2.Text = mySqldr.Item("Companyaddr2") 
                TxtCompanytel.Text = mySqldr.Item("Companytel")
                TxtCompanyfax.Text = mySqldr.Item("Companyfax") 
                TxtCompanymail.Text = mySqldr.Item("Companymail") 
                TxtCompanyweb.Text = mySqldr.Item("Companyweb") 
                TxtCompanytax.Text = mySqldr.Item("Companytax") 
                TxtCompanyreg.Text = mySqldr.Item("Companyreg") 
                ' Settax is stored 1-based while combo indexes are 0-based, so a stored 2 selects
                ' index 1; Formcolor, Printbilltype and POSPrintbilltype follow the same rule.
                ComboSettax.SelectedIndex = CInt(mySqldr.Item("Settax")) - 1 
                TxtTaxrate.Value = mySqldr.Item("Taxrate") 
                ComboRunningdoc.Text = mySqldr.Item("Runningdoc") 
                ' Runningdigit is stored as a digit count starting at 3, so 3 selects index 0 and
                ' 5 selects index 2.
                ComboRunningdigit.SelectedIndex = CInt(mySqldr.Item("Runningdigit")) - 3  
                ComboCleartext.Text = mySqldr.Item("Cleartext") 
                ComboSeekauto.Text = mySqldr.Item("Seekauto") 
                TxtLogclear.Value = mySqldr.Item("Logclear") 
                ComboFormcolor.SelectedIndex = CInt(mySqldr.Item("Formcolor")) - 1 
                ComboSetbarcode.Text = mySqldr.Item("Setbarcode") 
                ComboPricetype.Text = mySqldr.Item("Pricetype") 
                ComboWorkround.Text = mySqldr.Item("Workround") 
                TxtTransday.DateTime = mySqldr.Item("Transday")
                ComboRoundcode.Text = mySqldr.Item("Roundcode") 
                ComboPrintbilltype.SelectedIndex = CInt(mySqldr.Item("Printbilltype")) - 1 
                ComboPrintbillpreview.Text = mySqldr.Item("Printbillpreview") 
                TxtBilltaxfile1.Text = mySqldr.Item("Billtaxfile1") 
                TxtBilltaxfile2.Text = mySqldr.Item("Billtaxfile2") 
                TxtBilltaxfile3.Text = mySqldr.Item("Billtaxfile3")
                TxtBilltaxfile4.Text = mySqldr.Item("Billtaxfile4")
                TxtBilltaxfile5.Text = mySqldr.Item("Billtaxfile5")
                TxtBilltmpfile1.Text = mySqldr.Item("Billtmpfile1") 
                TxtBilltmpfile2.Text = mySqldr.Item("Billtmpfile2") 

                ComboPOSPrintbilltype.SelectedIndex = CInt(mySqldr.Item("POSPrintbilltype")) - 1 
                TxtPOSBilltaxfile.Text = mySqldr.Item("POSBilltaxfile") 
                TxtPOSBilltmpfile.Text = mySqldr.Item("POSBilltmpfile") 
                TxtPOSBilladv.Text = mySqldr.Item("POSBilladv") 
                ComboPOSPrintBillpreview.Text = mySqldr.Item("POSPrintbillpreview") 
                ComboPOSPrintnow.Text = mySqldr.Item("POSPrintnow") 

                ' These four values come from existing variables, not from the database row.
                TxtMachineNo.Text = myMachineNo
                ComboLocationcode.Text = myLocationcode
                ComboCashdrawerComport.Text = myCashdrawerComport
                ComboDisplayComport.Text = myDisplayComport

                ' Linkaccount is used directly as the index, with no offset, unlike the codes
                ' above.
                ComboLinkaccount.SelectedIndex = mySqldr.Item("Linkaccount") 
                TxtPointchg.Value = mySqldr.Item("Pointchg") 
                TxtPointmoney.Value = mySqldr.Item("Pointmoney") 
                TxtDigitalscale.Text = mySqldr.Item("Digitalscale") 
                ComboCalcstocktotal.Text = mySqldr.Item("Calcstocktotal") 

                ' Digitalstcode values 4, 5 and 6 map to index 0, 1 and 2 in both digital combos;
                ' for example, 5 selects index 1. Any other value leaves both combos unchanged.
                If mySqldr.Item("Digitalstcode") = 4 Then
                    ComboDigitalstcode.SelectedIndex = 0
                    ComboDigitalprice.SelectedIndex = 0
                End If
                If mySqldr.Item("Digitalstcode") = 5 Then
                    ComboDigitalstcode.SelectedIndex = 1
                    ComboDigitalprice.SelectedIndex = 1
                End If
                If mySqldr.Item("Digitalstcode") = 6 Then
                    ComboDigitalstcode.SelectedIndex = 2
                    ComboDigitalprice.SelectedIndex = 2
                End If
            End If
            ' The reader is closed before the connection it reads from.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Any failure while connecting, reading or converting a field is shown after the
            ' mErrorMsg prefix, and the form stays open.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#Region "Form Event"
    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends Shift+Tab to move it back, so
    ''' the keyboard can step through the fields.
    ''' </summary>
    Private Sub Frm_company_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            'Change Language
            If myVersion <> "SS" Then
                ' The form's name is passed through myFormParameterStrA before the language dialog
                ' opens modally at myScreenX, myScreenY; the dialog is disposed once it closes.
                myFormParameterStrA = Me.Name
                Dim myChangeLanguage As New Frm_language
                Dim myLocate As Point
                myLocate = New Point(myScreenX, myScreenY)
                myChangeLanguage.Location = myLocate
                myChangeLanguage.ShowDialog()
                myChangeLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_company_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops the focused control from also processing the key
        ' character after KeyDown has already moved focus.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
#End Region
#Region "Save Data"
    Private Sub SaveData()
        ' When mCanadd is "N", nothing is saved and the form stays open.
        If mCanadd = "N" Then Exit Sub
        AddData()

        ' This check runs after AddData. A myLinkaccount of "0" hides both account menus on the
        ' main form and clears its link status text, while any other value shows the menus.
        If myLinkaccount = "0" Then
            Frm_main.mnuAccDBConnect.Visible = False
            Frm_main.mnuSetaccount.Visible = False
            Frm_main.AccountLinkStatus.Text = ""
        Else
            Frm_main.mnuAccDBConnect.Visible = True
            Frm_main.mnuSetaccount.Visible = True
        End If

        ' The form closes after every save that passes the mCanadd check.
        Me.Close()
    End Sub
#End Region
End Class
