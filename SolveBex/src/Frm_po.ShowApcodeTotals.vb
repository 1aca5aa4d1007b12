' Loads a supplier's details and phone numbers into this purchase-order form, and recalculates
' line and order totals as the user edits. ShowApcode picks the OleDb, SqlClient or MySql classes
' from myDatabasetype. It then runs two queries, the Apcode row and then its Apphone rows, through
' the shared myConn, myCmd and mySqldr fields. Grid cell edits, tax-type changes and leaving the
' total fields all lead to CalcAmount and/or CalcTax. The stock-code button opens a search dialog
' and reads the pick back from myFormParameterStrA/B before calling ShowStcode.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub ShowApcode(ByVal SeekCode As String)
        Dim ds As DataSet
        Dim nRow As Integer
        Dim strSql As String, sApphoneno As String, sApphoneext As String
        Dim B As Integer, F As Integer ' countline
        Dim sParam As String
        ' An empty code returns at once, leaving the supplier fields unchanged.
        If SeekCode.Length = 0 Then Exit Sub

        ' A myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they already were.
        If myDatabasetype = 0 Then
            myConn = New OleDbConnection
            myCmd = New OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlConnection
            myCmd = New SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySqlConnection
            myCmd = New MySqlCommand
        End If

        ' OleDb binds "?" markers by position, so the "@Apcode" name given to AddWithValue only
        ' matters for SqlClient and MySql.
        If myDatabasetype = 0 Then
            sParam = "?"
        Else
            sParam = "@Apcode"
        End If

        strSql = ""
        sApphoneno = ""
        sApphoneext = ""

        Try
            With myConn
                ' The connection string can't be reassigned on an open connection, so any open
                ' state is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            strSql = "Select * From Apcode Where Apcode=" + sParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Apcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching supplier row is read; HasRows decides whether the form is
            ' filled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptaxid.Text = mySqldr.Item("Aptaxid")
                TxtApbranchcode.Text = mySqldr.Item("Apbranchcode")
                ' This reader must be closed before the same connection runs the Apphone query.
                mySqldr.Close()
                TxtAptel.Text = ""
                TxtApfax.Text = ""
                strSql = "Select * From Apphone Where Apcode=" + sParam
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apcode", SeekCode)
                    mySqldr = .ExecuteReader
                End With
                sApphoneno = ""
                sApphoneext = ""
                ' B counts non-fax rows and F counts fax rows; only counts 1 and 2 are appended,
                ' so at most two numbers go into each box.
                B = 0 : F = 0
                Do While mySqldr.Read
                    If mySqldr.Item("Apphonetype") <> "4" Then  ' Not FAX
                        B = B + 1
                        If B < 3 Then
                            ' Each number gets a leading comma and an optional "-ext"; rows 0812
                            ' and 0813 with ext 5 give ",0812,0813-5".
                            sApphoneno &= "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                sApphoneno &= "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                    ' Phone type "4" is a fax; fax numbers gather in sApphoneext.
                    If mySqldr.Item("Apphonetype") = "4" Then  ' fax
                        F = F + 1
                        If F < 3 Then
                            sApphoneext &= "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                sApphoneext &= "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                Loop
                mySqldr.Close()

                If sApphoneno.Length > 0 Then
                    ' Mid from position 2 drops the leading comma, turning ",0812,0813-5" into
                    ' "0812,0813-5"; the overlong length just reads to the end.
                    TxtAptel.Text = Mid(sApphoneno, 2, sApphoneno.Length)
                End If
                If sApphoneext.Length > 0 Then
                    TxtApfax.Text = Mid(sApphoneext, 2, sApphoneext.Length)
                    myConn.Close()
                End If

                TxtAptitle.Focus()
            End If

            ' Reached whether or not the supplier was found, so the reader and connection are
            ' closed on both paths.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Any database or conversion error is shown with the mErrorMsg prefix instead of being
            ' raised.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim newValue As Decimal
        Dim Stcode As String
        ' Edits are handled only while mChkLoop is True.
        If mChkLoop = True Then

            If e.Column.Name = "Stcode" Then
                Stcode = e.Value
                ' A code of "-" is not looked up.
                If Trim(Stcode) <> "-" Then
                    ShowStcode(Stcode, 1)
                End If
            End If

            If e.Column.Name = "Quan" Then
                newValue = e.Value
                ' Stquan = Stcut × Quan; Stcut 12 and Quan 3 give 36.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), GridView.GetFocusedRowCellValue("Stcut") * newValue)
                CalcAmount()
                CalcTax()
            End If

            If e.Column.Name = "Cost" Then
                ' Sumcost uses the Stquan set when Quan changed; 36 × 2.50 gives 90.
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), GridView.GetFocusedRowCellValue("Stquan") * e.Value)
                CalcAmount()
                CalcTax()
            End If
            If e.Column.Name = "Reduceitemmoney" Then
                CalcAmount()
                CalcTax()
            End If


        End If
    End Sub

    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        CalcTax()
    End Sub

    Private Sub TxtReducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        ' Discount money = (Totalamount + Totalnovat) × percent / 100; (1000 + 200) × 5 / 100
        ' gives 60, and CalcTax then uses it.
        TxtTotalreducemoney.Value = (TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value / 100
        CalcTax()
    End Sub

    Private Sub TxtTaxrate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTaxrate.Leave
        CalcTax()
    End Sub

    Private Sub TxtTotalreduce_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcTax()
    End Sub

    Private Sub TxtTotaldiposit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotaldeposit.Leave
        CalcTax()
    End Sub

    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim objF As New Frm_seekstcode
        ' "ORG" places the dialog at the stored screen point, while "FHD" centres it.
        If myFormSize = "ORG" Then
            objF.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            objF.StartPosition = FormStartPosition.CenterScreen
        End If
        objF.ShowDialog(Me)
        objF.Dispose()
        ' The dialog returns its pick through the shared strings; a non-empty B overrides A, and
        ' both are cleared so a later open doesn't reuse them.
        If Trim(myFormParameterStrA).Length > 0 Then

            If Trim(myFormParameterStrB).Length > 0 Then
                myFormParameterStrA = myFormParameterStrB
            End If

            ShowStcode(myFormParameterStrA, 1)
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
    End Sub


End Class
