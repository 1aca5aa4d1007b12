' Handles leaving the discount, promotion and deposit fields on the sale form, and the lookup
' buttons for deposits and reference documents. Each change re-runs CalcPromotion and then CalcTax
' so the totals follow the edit. The lookup buttons open a search dialog that hands its choice
' back through the shared myFormParameterStrA. ShowArdeposit then reads the deposit through the
' shared myConn, myCmd and mySqldr objects, built for the provider named by myDatabasetype.
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win


Imports VideoGrabberNET4

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form


    Private Sub TxtTotalreducepercent_Leave(sender As Object, e As EventArgs) Handles TxtTotalreducepercent.Leave
        ' The percent applies to the taxable total plus the non-VAT total. For example, 900 plus
        ' 100 at 5 percent gives a discount of 50.
        TxtTotalreducemoney.Value = (TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value / 100
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtTotalreducemoney_Leave(sender As Object, e As EventArgs) Handles TxtTotalreducemoney.Leave
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtTotalpromotion_Leave(sender As Object, e As EventArgs) Handles TxtTotalpromotion.Leave
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtRefdeposit_Leave(sender As Object, e As EventArgs) Handles TxtRefdeposit.Leave
        ShowArdeposit(TxtRefdeposit.Text)
    End Sub

    Private Sub BtnSeekDeposit_Click(sender As Object, e As EventArgs) Handles BtnSeekDeposit.Click
        Dim nextForm As Frm_seekardeposit = New Frm_seekardeposit
        If myFormSize = "ORG" Then
            nextForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            nextForm.StartPosition = FormStartPosition.CenterScreen
        End If
        nextForm.ShowDialog(Me)
        nextForm.Dispose()
        ' The dialog reports its pick through myFormParameterStrA. A blank value leaves the
        ' deposit as it was.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            ShowArdeposit(myFormParameterStrA)
        End If
    End Sub
    Private Sub ShowArdeposit(ByVal SeekCode As String)
        ' A blank code clears the deposit to 0 and recalculates without touching the database.
        If Trim(SeekCode).Length = 0 Then
            TxtTotaldeposit.Value = 0
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
            Exit Sub
        End If
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value reuses whatever objects were
        ' left from earlier.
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
        Dim cmdtext As String = ""
        ' OleDb binds placeholders by position with "?", so the parameter can keep the name
        ' @SeekCode for every provider.
        Dim paramName As String = If(myDatabasetype = 0, "?", "@SeekCode")
        Try
            With myConn
                ' The shared connection may still be open from other code, and its connection
                ' string cannot be changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ''Check Advance deposit
            cmdtext = "Select * From Salehead Where Refdeposit=" & paramName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdtext
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A sale already refers to this deposit. Answering No stops with nothing changed,
            ' while Yes goes on to load the deposit.
            If mySqldr.HasRows = True Then
                If MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mySqldr.Close()
            cmdtext = "Select * From Ardeposithead Where Docno = " & paramName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdtext
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' If no deposit matches, the fields keep their values, but the totals are still
            ' recalculated below.
            If mySqldr.HasRows = True Then
                TxtRefdeposit.Text = mySqldr.Item("Docno")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
            End If
            mySqldr.Close()
            myConn.Close()
            ' CalcAmount runs first, followed by promotion and then tax, the same order used
            ' everywhere else.
            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
        Catch ex As Exception
            ' Any database error is shown to the user, and the shared connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtRefdoc_Leave(sender As Object, e As EventArgs) Handles TxtRefdoc.Leave
        ' Unlike the deposit field, a blank reference does nothing here.
        If Trim(TxtRefdoc.Text).Length > 0 Then
            ShowRefdoc(TxtRefdoc.Text)
        End If
    End Sub

    Private Sub BtnSeekRefdoc_Click(sender As Object, e As EventArgs) Handles BtnSeekRefdoc.Click

        Dim nextForm As Frm_seekpresale = New Frm_seekpresale
        If myFormSize = "ORG" Then
            nextForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            nextForm.StartPosition = FormStartPosition.CenterScreen
        End If
        nextForm.ShowDialog(Me)
        nextForm.Dispose()
        ' The selection comes back through the same shared parameter as the deposit search.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            ShowRefdoc(myFormParameterStrA)
        End If

    End Sub

End Class
