' Fills supplier fields on the receiving form from the Apcode table and its Apphone rows, and
' opens dialogs for serial numbers, lot numbers and stock count units based on the focused grid
' row. ShowApcode builds a connection and command for the provider picked by myDatabasetype and
' runs a parameterized lookup. It then reuses the same command and parameter for the phone query.
' The dialog handlers read myFormParameterStrA (and StrB and StrC for lots) after ShowDialog
' returns and write those values into the focused row. Each dialog handler ends by setting
' KeyPreview to False.
Imports DevExpress.XtraEditors.Controls
Imports VB = Microsoft.VisualBasic

Imports MySql.Data

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Sub ShowApcode(ByVal SeekCode As String)
        ' An empty code returns at once, leaving the fields and the database untouched.
        If SeekCode.Length = 0 Then Exit Sub
        ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. Any other value keeps
        ' whatever myConn and myCmd already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        ' OleDb binds by position through "?", while the other providers bind by the name
        ' "@Apcode", which matches the parameter name set below.
        Dim mySqlParam As String = If(myDatabasetype = 0, "?", "@Apcode")

        Dim phone As String = ""
        Dim fax As String = ""
        Try
            With myConn
                ' The connection is closed first because ConnectionString cannot be changed while
                ' it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                mySql = "Select * From Apcode Where Apcode=" & mySqlParam
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is held as Object, so the same late-bound code builds the right
                ' parameter type for each of the three providers.
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@Apcode"
                prm.Value = SeekCode
                .Parameters.Add(prm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first row is read. If no row matches, HasRows is False and every field
            ' keeps its value.
            mySqldr.Read()
            Dim Apgroupcode As String = ""
            If mySqldr.HasRows = True Then
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                Apgroupcode = mySqldr.Item("Apgroupcode")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptaxid.Text = mySqldr.Item("Aptaxid")
                TxtApbranchcode.Text = mySqldr.Item("Apbranchcode")
                ' When ComboBuytype index 1 is selected, the due date is TxtDays plus the
                ' supplier's Apcreditday, so 30 credit days lands 30 days after TxtDays. Any other
                ' index uses TxtDays unchanged.
                If ComboBuytype.SelectedIndex = 1 Then
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Apcreditday"), TxtDays.DateTime)
                Else
                    TxtDateline.DateTime = TxtDays.DateTime
                End If
                ' The reader must be closed before the command runs again on the same connection.
                mySqldr.Close()
                TxtAptel.Text = ""
                TxtApfax.Text = ""
                ' Parameters are not cleared here, so "@Apcode" from the first query still binds
                ' the seek code.
                mySql = "Select * From Apphone Where Apcode=" & mySqlParam
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                phone = ""
                fax = ""
                ' Rows with Apphonetype "4" count as fax and every other type counts as phone.
                ' Each counter keeps only the first two numbers of its kind.
                Dim c As Integer = 0
                Dim cfax As Integer = 0
                While mySqldr.Read
                    If mySqldr.Item("Apphonetype") <> "4" Then
                        c += 1
                        If c < 3 Then
                            ' Each number gets a leading comma and an optional "-ext", giving for
                            ' example ",021234567-12,029876543". Mid from position 2 later drops
                            ' the first comma.
                            phone &= "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                phone &= "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                    If mySqldr.Item("Apphonetype") = "4" Then
                        cfax += 1
                        If cfax < 3 Then
                            fax &= "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                fax &= "-" & mySqldr.Item("Apphoneext")
                            End If

                        End If
                    End If
                End While
                mySqldr.Close()
                If phone.Length > 0 Then TxtAptel.Text = Mid(phone, 2, phone.Length)
                If fax.Length > 0 Then
                    TxtApfax.Text = Mid(fax, 2, fax.Length)
                    myConn.Close()
                End If
                TxtAptitle.Focus()
            End If
            ' This runs on both the found and not-found paths, so the reader and connection end up
            ' closed either way.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception

            ' On any error the message is shown and the connection is closed. Fields filled before
            ' the failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        ' SNshow "F" opens lot entry and "Y" opens serial number entry. Any other value does
        ' nothing.
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "F" Then
            ShowRecvlot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "Y" Then
            ShowSNWindows()
        End If

    End Sub

    Private Sub ShowSNWindows()
        ' The serial dialog opens only when SNtype is also "Y".
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim Frm As New Frm_sntemprecv
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centers it.
            If myFormSize = "ORG" Then Frm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            Frm.TxtStcode.ForeColor = Color.Red
            Frm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            Frm.LbSrcdoc.Text = Me.Name
            Frm.LbRefdoc.Text = TxtDocno.Text
            Frm.ShowDialog(Me)
            ' A non-blank myFormParameterStrA after the dialog closes becomes the row's quantity.
            If Trim(myFormParameterStrA).Length > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
            End If
        End If
        Me.KeyPreview = False
    End Sub
    Private Sub ShowRecvlot()
        ' The escaped slashes keep "/" as the separator under any culture, so splitting on "/"
        ' gives day, month and year in that order.
        Dim S As String = TxtDays.DateTime.ToString("dd\/MM\/yyyy")
        Dim unitCost As Decimal

        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim Frm As New Frm_recvlotnumber
            If myFormSize = "ORG" Then Frm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            Frm.TxtStcode.ForeColor = Color.Red
            Frm.TxtItem.Value = CDec(CStr(GridView.GetFocusedRowCellValue("Item")))
            Frm.LbSrcdoc.Text = Me.Name
            Frm.LbRefdoc.Text = TxtDocno.Text
            ' The third part of the split is the four-digit year.
            Frm.LbYears.Text = S.Split("/"c)(2)
            Frm.TxtDays.DateTime = TxtDays.DateTime
            Frm.ShowDialog(Me)

            ' Only a positive lot quantity updates the row. Quantity, unit cost, discount and
            ' amount are then written together.
            If CDec(myFormParameterStrA) > 0 Then
                unitCost = 0
                ' Unit cost is the total amount before the lot discounts (StrB plus StrC) divided by
                ' the quantity, rounded to 2 places. For example, 100 / 3 gives 33.33.
                If CDec(myFormParameterStrA) > 0 Then unitCost = Math.Round((CDec(myFormParameterStrB) + CDec(myFormParameterStrC)) / CDec(myFormParameterStrA), 2)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), unitCost)
                ' Reduceitemmoney receives the lot discount (StrC) and Amount receives StrB.
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrC))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If
        End If
        Me.KeyPreview = False
    End Sub

    Private Sub RpUscount_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim FrmSeek As New Frm_seekstcount
        ' The stock count lookup always opens at this fixed position, whatever myFormSize is.
        FrmSeek.Location = New Point(159, 101)
        FrmSeek.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        FrmSeek.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        FrmSeek.ShowDialog(Me)
        FrmSeek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' ShowStcount receives the chosen value before it is written to Stitem.
            ShowStcount(myFormParameterStrA)
            ' mChkLoop is False only while Stitem is being set from the lookup result.
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        Me.KeyPreview = False
    End Sub

End Class
