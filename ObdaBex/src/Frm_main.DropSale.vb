' Parks the open sale's document number in ListDropsale and resets the screen for a new sale, but
' only when the database is connected and POS_dropsale allows it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports Stimulsoft.Report
Imports System.Math
Imports DevComponents.DotNetBar

Partial Public Class Frm_main

    Inherits System.Windows.Forms.Form


#Region "DROPSALE"
    Private Sub ToolsBtnDropsale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolsBtnDropsale.Click
        DropSale()
    End Sub

    Private Sub DropSale()

        ' Only the first character of DataStatus is checked, and the method returns before the
        ' sale is touched.
        If Mid(DataStatus.Text, 1, 1) = "N" Then 'ไม่ได้เชื่อมต่อ Database
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' Returns silently here, with no message and no focus change.
        If POS_dropsale = "N" Then Exit Sub

        ' A blank or whitespace-only document number adds nothing, but focus still returns to
        ' TxtInputdata.
        If Trim(LabelDocno.Text).Length > 0 Then
            ListDropsale.Items.Add(LabelDocno.Text)
            ClearText()
            SetTemp()
            SetPromotion(TxtDays.DateTime)
        End If

        TxtInputdata.Focus()

    End Sub
#End Region

#Region "RECALLSALE"
    Private Sub ToolsBtnRecallsale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolsBtnRecallsale.Click
        RecallSale()
    End Sub
#End Region

#Region "REDUCEALL"
#End Region

#Region "REDUCEITEM"
#End Region

End Class
