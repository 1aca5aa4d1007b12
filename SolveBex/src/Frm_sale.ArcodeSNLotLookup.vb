' Looks up customers and opens the serial-number, lot and stock-count dialogs for the sale form. A
' customer code reaches ShowArcode either when the code box loses focus or from the search dialog.
' ShowArcode fills the customer header fields, sets the due date from the sale type, joins up to
' two phone and two fax numbers, and then reapplies promotions. Grid row buttons open modal
' dialogs, and each dialog passes its result back through the shared myFormParameterStr fields,
' which are read only after ShowDialog returns. The connection, command and reader objects are
' shared form-level fields that each lookup replaces or reuses.
Imports System.Management
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraGrid.Views.Base

Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Stimulsoft.Report
Imports Stimulsoft.Base
Imports System.Drawing.Printing
Imports Stimulsoft.Report.Preview
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

#Region "strProcedure"


#End Region


    ''' <summary>
    ''' An empty code skips the lookup, but membership is still reset to "N" and promotions are
    ''' recalculated for the document date.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        If TxtArcode.Text.Length > 0 Then
            ShowArcode(TxtArcode.Text)
        Else
            ComboArmember.Text = "N"
            SetPromotion(TxtDays.DateTime)
        End If

    End Sub

    ''' <summary>
    ''' The search dialog leaves its chosen code in myFormParameterStrA, and a blank or whitespace
    ''' value means nothing is loaded.
    ''' </summary>
    Private Sub BtnSeekArcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekArcode.Click
        Dim nForm As New Frm_seekarcode()
        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it, while any
        ' other value keeps the dialog's default position.
        If myFormSize = "ORG" Then
            nForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            nForm.StartPosition = FormStartPosition.CenterScreen
        End If
        nForm.ShowDialog(Me) 'ใช้ ShowDialog ในการแสดงผล
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA)
        End If

    End Sub
    ''' <summary>
    ''' An empty code returns before any connection is opened. A myDatabasetype outside 0 to 2
    ''' leaves the previous connection and command objects in place.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Return
        Select Case myDatabasetype
            Case 0  '//Ms.Access
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1  '//Ms.Sql Database
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2  '//My Sql
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand()
        End Select
        Dim strSql, strFax, strPhone As String
        Dim xRowsData As DataSet : Dim xRecord As Integer
        Dim mRowcount As Integer : Dim mSubJet As Integer
        Dim mGroupcode As String

        strSql = ""
        strFax = ""
        strPhone = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Arcode Where Arcode=@Arcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                ' CreateParameter lets the same code serve all three providers. This parameter is
                ' not cleared afterwards, so the later Arphone query reuses it for its own
                ' @Arcode.
                Dim prmArcode As Object = .CreateParameter()
                prmArcode.ParameterName = "@Arcode"
                prmArcode.Value = SeekCode
                .Parameters.Add(prmArcode)
                mySqldr = .ExecuteReader
            End With

            ' Read runs before HasRows is tested. When no customer matches, the header fields keep
            ' their old values, but the connection is still closed and promotions still
            ' recalculated.
            mySqldr.Read() : mGroupcode = ""
            If mySqldr.HasRows = True Then
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                mGroupcode = mySqldr.Item("Argroupcode")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArtaxid.Text = mySqldr.Item("Artaxid")
                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
                ComboArpricetype.Text = mySqldr.Item("Arpricetype")
                ComboArmember.Text = mySqldr.Item("Armember")
                ' The customer's Arcreditmoney value is kept in the form-level mCreditmoney for
                ' use by other code.
                mCreditmoney = mySqldr.Item("Arcreditmoney")
                ' On a credit sale the due date is the document date plus Arcreditday days, for
                ' example 1 March plus 30 gives 31 March. Otherwise the due date equals the
                ' document date.
                If ComboSaletype.SelectedIndex = 1 Then ' Credit
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                Else
                    TxtDateline.DateTime = TxtDays.DateTime
                End If

                ' The customer reader must be closed before a second reader can run on the same
                ' connection.
                mySqldr.Close()
                TxtArtel.Text = "" : TxtArfax.Text = ""
                strSql = "Select * From Arphone Where Arcode=@Arcode"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Rows of type "4" go to the fax list and every other type goes to the phone list,
                ' and only the first two of each are kept. Each number is prefixed with a comma,
                ' with "-ext" added when an extension exists. For example, 021111 with extension
                ' 12 followed by 029999 gives ",021111-12,029999".
                strFax = "" : strPhone = "" : mRowcount = 0 : mSubJet = 0
                Do While mySqldr.Read
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        mRowcount = mRowcount + 1
                        If mRowcount < 3 Then
                            strPhone = strPhone & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                strPhone = strPhone & "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                    If mySqldr.Item("Arphonetype") = "4" Then
                        mSubJet = mSubJet + 1
                        If mSubJet < 3 Then
                            strFax = strFax & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                strFax = strFax & "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                Loop : mySqldr.Close()
                ' Mid from position 2 drops the leading comma, leaving "021111-12,029999".
                If strPhone.Length > 0 Then TxtArtel.Text = Mid(strPhone, 2, strPhone.Length)
                If strFax.Length > 0 Then
                    TxtArfax.Text = Mid(strFax, 2, strFax.Length)
                    myConn.Close()
                End If
                TxtArtitle.Focus()
            End If
            ' Whether or not a customer was found, this path closes the reader and connection and
            ' then recalculates promotions.
            mySqldr.Close() : myConn.Close()
            SetPromotion(TxtDays.DateTime)
        Catch ex As Exception
            ' On any database or conversion error, mErrorMsg is shown in front of the exception
            ' text and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The row's SNshow value picks the dialog: "F" opens lot entry and "Y" opens serial-number
    ''' entry, and any other value does nothing.
    ''' </summary>
    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "F" Then
            ShowSalelot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "Y" Then
            ShowSNWindows()
        End If
    End Sub
    ''' <summary>
    ''' Rows typed "N" return at once. A blank document number stops the dialog with mWarningMsg1,
    ''' because the dialog is given that number.
    ''' </summary>
    Private Sub ShowSNWindows()
        If GridView.GetFocusedRowCellValue("SNtype") = "N" Then Return
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim nForm As New Frm_sntempsale()
            If myFormSize = "ORG" Then
                nForm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                nForm.StartPosition = FormStartPosition.CenterScreen
            End If

            nForm.TxtDocno.Text = TxtDocno.Text
            nForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            nForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            nForm.TxtItem.Value = CType(CStr(GridView.GetFocusedRowCellValue("Item")), Decimal)
            nForm.ShowDialog(Me) 'ใช้ ShowDialog ในการแสดงผล
            ' A non-blank myFormParameterStrA is read as the quantity. While the product and
            ' quantity are written, mChkLoop is held False. Amount, promotion and tax are then
            ' recalculated in that order.
            If Trim(myFormParameterStrA).Length > 0 Then
                mChkLoop = False
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), nForm.TxtStcode.Text)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CType(myFormParameterStrA, Decimal))
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()
                mChkLoop = True

            End If


        End If
        ' KeyPreview is switched off on this path, but not on the early returns above.
        KeyPreview = False

    End Sub

    Private Sub ShowSalelot()
        Dim indate As Date : indate = TxtDays.DateTime
        Dim strdate As System.String = indate.ToString("dd/MM/yyyy")
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim nForm As New Frm_salelotnumber()
            If myFormSize = "ORG" Then
                nForm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                nForm.StartPosition = FormStartPosition.CenterScreen
            End If
            nForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            nForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            nForm.TxtStcode.ForeColor = Color.Red
            nForm.TxtItem.Value = CType(CStr(GridView.GetFocusedRowCellValue("Item")), Decimal)
            ' The lot dialog receives the source form name, document number, price type, customer
            ' code and the mode from ChkMode.
            nForm.LbSrcdoc.Text = Me.Name
            nForm.LbRefdoc.Text = TxtDocno.Text
            nForm.LbPricetype.Text = ComboArpricetype.Text
            nForm.LbArcode.Text = TxtArcode.Text
            nForm.LbChkMode.Text = ChkMode(Me.Text)
            nForm.ShowDialog(Me) 'ใช้ ShowDialog ในการแสดงผล
            ' The dialog returns A as quantity, B as amount, C as item reduction, D as sum price
            ' and E as sum cost. A quantity of zero or less leaves the row unchanged.
            If CType(myFormParameterStrA, Decimal) > 0 Then
                Dim lotPrice, lotCost As System.Decimal
                lotPrice = 0
                If CType(myFormParameterStrA, Decimal) > 0 Then
                    ' The unit price is B divided by A, rounded to 2 places, so an amount of 100
                    ' over 3 units gives 33.33.
                    lotPrice = Math.Round(CType(myFormParameterStrB, Decimal) / CType(myFormParameterStrA, Decimal), 2)
                End If
                lotCost = 0
                If CType(myFormParameterStrA, Decimal) > 0 Then
                    ' The unit cost is worked out the same way from E, so a cost of 50 over 3
                    ' units gives 16.67.
                    lotCost = Math.Round(CType(myFormParameterStrE, Decimal) / CType(myFormParameterStrA, Decimal), 2)
                End If
                ' Quantity, unit values and the lot totals are all written to the focused row.
                ' Amount takes the dialog's B figure directly and is not recalculated.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CType(myFormParameterStrA, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), lotPrice)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), lotCost)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), CType(myFormParameterStrD, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CType(myFormParameterStrE, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CType(myFormParameterStrC, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CType(myFormParameterStrB, Decimal))
            End If
        End If
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' The stock-count lookup is skipped for rows whose SNshow is "F". This dialog always opens at
    ''' a fixed position.
    ''' </summary>
    Private Sub RpUscount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        If GridView.GetFocusedRowCellValue("SNshow") = "F" Then Return
        Dim nForm As New Frm_seekstcount()
        nForm.Location = New Point(159, 101)
        nForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        nForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        nForm.ShowDialog(Me)
        ' The dialog is disposed before its result is read, which works because the result sits in
        ' the shared myFormParameterStrA and not on the form.
        nForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' The chosen count code is loaded through ShowStcount and then stored in the Stitem
            ' cell, with mChkLoop held False during the write.
            ShowStcount(myFormParameterStrA)
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        KeyPreview = False
    End Sub

End Class
