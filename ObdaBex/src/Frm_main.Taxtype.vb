' Cycles a sale's tax type through 1, 2 and 3 on a toolbar click and, when a document number is
' shown, saves the recalculated header totals to its Salehead row inside a transaction. The click
' handler first checks the connection status, an existing tax document and the POS_taxtype
' setting. It then calls ShowTaxtype to relabel and ParamName to build provider-specific
' placeholders. Recalculation runs before the UPDATE is built, because the UPDATE reads every
' total back from the form's labels.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Columns
Imports DevComponents.DotNetBar
Imports System.IO.Ports
Imports Infragistics.Win.UltraWinEditors

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form


    Private Sub ToolsBtnTaxtype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnTaxtype.Click
        ' A status whose first character is "N" shows the connection message and stops before
        ' anything changes.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If
        ' Once LabelTaxdoc holds text, the tax type cannot be changed; the click only returns
        ' focus to the input box.
        If Trim(LabelTaxdoc.Text).Length > 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If
        If POS_taxtype = "N" Then
            Exit Sub
        End If
        Dim mTaxtype As String
        ' Only the leading digit is read, so "2 = Exclude tax" gives "2" and the next type is 3. A
        ' blank label or any other value matches no case and is left unchanged.
        mTaxtype = Mid(Trim(LabelTaxtype.Text), 1, 1)
        Select Case mTaxtype
            Case "1"
                ShowTaxtype("2")
            Case "2"
                ShowTaxtype("3")
            Case "3"
                ShowTaxtype("1")
        End Select
        ' With no document number, only the label changes; nothing is recalculated or saved.
        If Trim(LabelDocno.Text).Length = 0 Then
            Exit Sub
        End If
        CalcPromotion(LabelPromotioncode.Text)
        CalcTax()
        CalcAmount()

        ' Type 0 uses OLE DB, 1 uses SQL Server and 2 uses MySQL. Any other value reuses whatever
        ' myConn and myCmd already hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""
        Try
            With myConn
                ' State 1 is ConnectionState.Open. The connection is closed first because
                ' ConnectionString cannot be set while it is open.
                If .State = 1 Then myConn.Close()
                .ConnectionString = myStrConn
                .Open()
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            End With
            mSql = "Update Salehead  Set "
            ' For OLE DB, ParamName returns "?", and the placeholders bind by position. The
            ' AddWithValue calls below must therefore follow the order of placeholders in this
            ' SQL.
            mSql &= "Times=" & ParamName("Times") & ","
            mSql &= "Arpricetype=" & ParamName("Arpricetype") & ","
            mSql &= "Saletype=" & ParamName("Saletype") & ","
            mSql &= "Taxtype=" & ParamName("Taxtype") & ","
            mSql &= "Personcode=" & ParamName("Personcode") & ","
            ' Totals are written as literals with an invariant-culture decimal point. CDec parses
            ' the label in the current culture, and a non-numeric label throws into the Catch
            ' below.
            mSql &= "Totalamount=" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totalreducepercent=" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totalreducemoney=" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totalpromotion=" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totalall=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totaltrade=" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totaltax=" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Totalnovat=" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' Totalremain is written with the same value as Totalall.
            mSql &= "Totalremain=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSql &= "Usercode=" & ParamName("Usercode") & " "
            mSql &= "Where Docno=" & ParamName("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Times", LabelTimes.Text)
                ' Mid keeps only the code character of each display label, for example "1" from "1
                ' = Include tax".
                .Parameters.AddWithValue("@Arpricetype", Mid(LabelArpricetype.Text, 1, 1))
                .Parameters.AddWithValue("@Saletype", Mid(LabelSaletype.Text, 1, 1))
                .Parameters.AddWithValue("@Taxtype", Mid(LabelTaxtype.Text, 1, 1))
                .Parameters.AddWithValue("@Personcode", LabelPersoncode.Text)
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Docno", LabelDocno.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()

            TxtInputdata.Focus()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Rollback has its own Try because myTr is unset if Open failed, and a failing
                ' rollback must not replace the first error.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after both success and failure; closing an already closed connection is
            ' harmless. The input box is cleared for the next entry.
            myConn.Close()
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try
    End Sub

    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' The label is cleared first, so an unknown code or a language other than TH, EN or OT leaves
    ''' it empty. Every text starts with the code digit, which the click handler reads back.
    ''' </summary>
    Private Sub ShowTaxtype(ByVal mShowTaxtype As String)
        LabelTaxtype.Text = ""
        If myLanguage = "TH" Then
            Select Case mShowTaxtype
                Case "1"
                    LabelTaxtype.Text = "1 = สินค้ารวมภาษี"
                Case "2"
                    LabelTaxtype.Text = "2 = สินค้าแยกภาษี"
                Case "3"
                    LabelTaxtype.Text = "3 = สินค้าไม่คิดภาษี"
            End Select
        End If
        If myLanguage = "EN" Then
            Select Case mShowTaxtype
                Case "1"
                    LabelTaxtype.Text = "1 = Include tax"
                Case "2"
                    LabelTaxtype.Text = "2 = Exclude tax"
                Case "3"
                    LabelTaxtype.Text = "3 = No tax"
            End Select
        End If
        If myLanguage = "OT" Then
            Select Case mShowTaxtype
                Case "1"
                    LabelTaxtype.Text = "1"
                Case "2"
                    LabelTaxtype.Text = "2"
                Case "3"
                    LabelTaxtype.Text = "3"
            End Select
        End If
    End Sub

End Class
