' Opens the main window's helper dialogs and copies their results back into the sale grid. Small
' handlers show the connection, calculator, about and language forms; the calculator and about
' forms open only when CheckForm returns False for that form name. The stock-count, seek and
' lot-number handlers pass the focused GridView row into a modal form. They then read what it left
' in the shared myFormParameterStr fields, so those fields must be read right after ShowDialog
' returns and before another dialog overwrites them. Edited rows then go through ShowStBarcode or
' the CalcPromotion, CalcTax and UpdateData chain.
Imports DevComponents.DotNetBar
Imports System.IO
Imports Infragistics.Win
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dialogs
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' ทำการกำหนดโปรแกรมใน Frm_main
    Private Sub ButtonItemConn_Click(sender As Object, e As EventArgs) Handles ButtonItemConn.Click
        ' The login form is shown with this window as owner, unlike the calculator and about
        ' dialogs below.
        Dim mForm As Frm_datalogin

        If CheckForm("Frm_datalogin") = False Then
            mForm = New Frm_datalogin
            mForm.ShowDialog(Me)
        End If
    End Sub

    ' เปิดจอ Calculator
    Private Sub ButtonItemCal_Click(sender As Object, e As EventArgs) Handles ButtonItemCal.Click
        Dim mForm As Frm_calculator

        If CheckForm("Frm_calculator") = False Then
            mForm = New Frm_calculator
            mForm.ShowDialog()
        End If
    End Sub

    ' แสดงข้อความเกี่ยกับโปรแกรม
    Private Sub ButtonItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemAbout.Click
        Dim mForm As Frm_about

        If CheckForm("Frm_about") = False Then
            mForm = New Frm_about
            mForm.ShowDialog()
        End If
    End Sub

    ' ปุ่มแสดง About
    Private Sub ControlBtnAbout_Click(sender As Object, e As EventArgs) Handles ControlBtnAbout.Click
        ' Same behaviour as ButtonItemAbout_Click, reached from a different control.
        Dim mForm As Frm_about

        If CheckForm("Frm_about") = False Then
            mForm = New Frm_about
            mForm.ShowDialog()
        End If
    End Sub

    ' ปุ่มเรียกใช้ Calculator
    Private Sub ControlBtnCal_Click(sender As Object, e As EventArgs) Handles ControlBtnCal.Click
        ' Same behaviour as ButtonItemCal_Click.
        Dim mForm As Frm_calculator

        If CheckForm("Frm_calculator") = False Then
            mForm = New Frm_calculator
            mForm.ShowDialog()
        End If
    End Sub

    ' เลือกภาษา
    Private Sub ControlBtnLang_Click(sender As Object, e As EventArgs) Handles ControlBtnLang.Click
        Dim mForm As Frm_setlanguage

        ' There is no CheckForm guard here, so a new language form is created on each click.
        mForm = New Frm_setlanguage
        mForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets the cashier change the count unit of the focused line. It stops when DataStatus starts
    ''' with "N" (a warning is shown), when the grid is empty, when POS_usercount is "N", or when
    ''' the row's SNtype is "Y" or "F", so serial and FIFO lines are never recounted here.
    ''' Frm_seekstcount receives the row's code, description, item, minus flag, location, quantity
    ''' and current Stcut, plus the price type.
    ''' </summary>
    Private Sub BtnUsercount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUsercount.Click
        '== แก้ระบบนับสต๊อก
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        If POS_usercount = "N" Then
            Exit Sub
        End If

        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then  'กรณีแสกน Sn
            Exit Sub
        End If

        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then  'กรณีแสกน Fifo
            Exit Sub
        End If

        Dim path As New Frm_seekstcount
        path.LabelShow.Text = GridView.GetFocusedRowCellValue("Stcode") & " : " & GridView.GetFocusedRowCellValue("Stdes")
        path.LabelStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        path.LabelStitem.Text = GridView.GetFocusedRowCellValue("Stitem")
        path.LabelStminus.Text = GridView.GetFocusedRowCellValue("Stminus")
        path.LabelLocationcode.Text = GridView.GetFocusedRowCellValue("Locationcode")
        path.LabelQuan.Text = GridView.GetFocusedRowCellValue("Quan")
        path.LabelOldStcut.Text = GridView.GetFocusedRowCellValue("Stcut")
        path.LabelArpricetype.Text = LabelArpricetype.Text
        path.ShowDialog(Me)

        ' An empty StrA after the dialog means nothing was chosen, and the row is left as it was.
        If Trim(myModule.myFormParameterStrA).Length = 0 Then Exit Sub

        ' The dialog returns item, count name, cut factor and price in StrA to StrD. They are
        ' written to the focused row before being read back below, so ShowStBarcode gets the new
        ' price and item number.
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), CDec(myModule.myFormParameterStrA))
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myModule.myFormParameterStrB)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), CDec(myModule.myFormParameterStrC))
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), CDec(myModule.myFormParameterStrD))

        Dim mStcode As String = GridView.GetFocusedRowCellValue("Stcode")
        Dim mPrice As Decimal = GridView.GetFocusedRowCellValue("Price")
        Dim mQuan As Decimal = GridView.GetFocusedRowCellValue("Quan")
        Dim mStitem As Integer = GridView.GetFocusedRowCellValue("Stitem")

        ' The dialog never changes Quan, so the line keeps its quantity and takes only the new
        ' price and item.
        ShowStBarcode(mStcode, mQuan, mPrice, "Replace", "Replace", mStitem)

    End Sub

    ''' <summary>
    ''' Frm_seekdata returns in StrA which kind of key was chosen (Stcode, Arcode or Personcode) and
    ''' in StrB the key itself. An empty StrA means the search was cancelled. Each kind places the
    ''' key in TxtInputdata before its seek routine runs.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        '== Seek สินค้า , ลูกค้า , พนักงาน
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        Dim path As New Frm_seekdata
        path.ShowDialog(Me)
        ' The form is disposed as soon as it closes; its answer is already in the shared fields.
        path.Dispose()
        TxtInputdata.Focus()

        Dim mkey As String = ""
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            mkey = Trim(myModule.myFormParameterStrB)
            If myModule.myFormParameterStrA = "Stcode" Then
                TxtInputdata.Text = mkey
                SeekStcode()
            End If

            ' A new customer can change prices and promotions, so the bill is recomputed in this
            ' order: promotions for the sale date, amounts, promotion on those amounts, tax,
            ' points, and then the save.
            If myModule.myFormParameterStrA = "Arcode" Then
                TxtInputdata.Text = mkey
                SeekArcode(mkey)
                SetPromotion(TxtDays.DateTime)
                CalcAmount()
                CalcPromotion(LabelPromotioncode.Text)
                CalcTax()
                ChkPoint()
                ' mChkArCodeUpdate is True only for the duration of this UpdateData call.
                mChkArCodeUpdate = True
                UpdateData("Edit")
                mChkArCodeUpdate = False
            End If

            If myModule.myFormParameterStrA = "Personcode" Then
                TxtInputdata.Text = mkey
                SeekPersoncode()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reopens the lot-number form in "Edit" mode for the focused line.
    ''' </summary>
    Private Sub BtnLotno_Click(sender As System.Object, e As System.EventArgs) Handles BtnLotno.Click
        Dim Frm As New Frm_salelotnumber

        Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        Frm.LbArcode.Text = LabelArcode.Text
        Frm.LbPricetype.Text = LabelArpricetype.Text
        Frm.TxtItem.Value = GridView.GetFocusedRowCellValue("Item")
        Frm.LbChkMode.Text = "Edit"

        Frm.ShowDialog(Me)
        ' The form leaves "CANCEL-EDIT" in StrA when the edit is abandoned. Otherwise StrA holds
        ' the total quantity over the chosen lots.
        If myFormParameterStrA = "CANCEL-EDIT" Then
            TxtInputdata.Focus()
        Else
            GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), CDec(myFormParameterStrA))
            ' Unit price and cost are averages over the lots. For example, an amount of 300 in
            ' StrE over a quantity of 3 gives a price of 100, and cost is StrC divided by the same
            ' quantity.
            GridView.SetFocusedRowCellValue(GridView.Columns("Price"), CDec(myFormParameterStrE / myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), CDec(myFormParameterStrB))
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrC))
            GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), CDec(myFormParameterStrC) / CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrD))
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrE))
            ' The row's totals come straight from the form, so only promotion and tax are
            ' recalculated before saving with "Add".
            CalcPromotion(LabelPromotioncode.Text)
            CalcTax()
            UpdateData("Add")
        End If

    End Sub

    ''' <summary>
    ''' Shows the language form at location (129, 101) and disposes it once it closes.
    ''' </summary>
    Private Sub ShowLanguageForm()
                Dim Frm As New Frm_language
                Frm.Location = New Point(129, 101)
                Frm.ShowDialog()
                Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the serial-number form for the focused row's item code and description.
    ''' </summary>
    Private Sub ShowSnForm()
                    Dim mSnShowfrm As New Frm_snshow
                    mSnShowfrm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
                    mSnShowfrm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")

                    mSnShowfrm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Uses the same form as BtnLotno_Click but in "Add" mode; nothing is read back from it here.
    ''' </summary>
    Private Sub ShowLotnumberForm()
                    Dim mShowSn As New Frm_salelotnumber

                    mShowSn.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
                    mShowSn.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
                    mShowSn.LbArcode.Text = LabelArcode.Text
                    mShowSn.LbPricetype.Text = LabelArpricetype.Text
                    mShowSn.TxtItem.Value = GridView.GetFocusedRowCellValue("Item")
                    mShowSn.LbChkMode.Text = "Add"
                    mShowSn.ShowDialog(Me)
    End Sub

End Class
