' Fills the customer header boxes on the stock-total analysis form for one Arcode, then runs
' GenProfitAr. ShowArcode opens the shared connection and command for the provider chosen by
' myDatabasetype. It reads the Arcode record, then that customer's Arphone rows, reusing the same
' command for both. AddArcodeParameter rebuilds the single parameter before each query, and the
' button handler reruns GenProfitAr alone.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    Public Sub ShowArcode(ByVal mArcode As String)
        Dim mmSQL As String
        Dim rs As OleDb.OleDbDataReader
        Dim rs_sql As SqlDataReader
        Dim rs_mysql As MySqlDataReader
        Dim mPhoneno As String
        Dim mCount As Integer
        Dim mParamName As String

        Try
            ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value keeps whatever myConn and
            ' myCmd already hold.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlConnection
                    myCmd = New SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select

            mmSQL = ""
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" by position, while SQL Server and MySQL bind by name, so "@Arcode"
            ' must match the name set in AddArcodeParameter.
            If myDatabasetype = 0 Then mParamName = "?" Else mParamName = "@Arcode"
            '-------------------------------------------------------------------------------
            '********************************ARForm********************************
            mmSQL = "Select * From Arcode "
            mmSQL = mmSQL & "Where Arcode=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mmSQL
                .Connection = myConn
                AddArcodeParameter(mArcode)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' With no matching row the three boxes are cleared, and TxtArcode ends up as "".
                .Read()
                If .HasRows = True Then
                    TxtArcode.Text = !Arcode
                    TxtArname.Text = !Artitle & " " & !Arname
                    TxtAraddr1.Text = !Araddr1 & " " & !Araddr2
                Else
                    TxtArcode.Text = ""
                    TxtArname.Text = ""
                    TxtAraddr1.Text = ""
                End If
                .Close()
            End With


            '-------------------ARphone-------------------
            mPhoneno = ""
            mCount = 0
            mmSQL = "Select * From Arphone Where Arcode=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mmSQL
                .Connection = myConn
                ' The phone query uses the code just shown, not mArcode, so a missing customer
                ' runs it with "".
                AddArcodeParameter(TxtArcode.Text)
                mySqldr = .ExecuteReader
            End With
            mPhoneno = ""
            mCount = 0
            While mySqldr.Read
                ' Type "4" rows are skipped, and only the first two other numbers are kept, each
                ' led by a comma, with "-ext" when an extension exists; for example 021 ext 12
                ' then 081 gives ",021-12,081".
                If mySqldr!Arphonetype <> "4" Then
                    mCount = mCount + 1
                    If mCount < 3 Then
                        mPhoneno = mPhoneno & "," + mySqldr!Arphoneno
                        If mySqldr!Arphoneext.Length <> 0 Then mPhoneno = mPhoneno & "-" & mySqldr!Arphoneext
                    End If
                End If
            End While
            With mySqldr
                .Close()
            End With
            ' Mid from position 2 drops the leading comma, giving "021-12,081".
            If mPhoneno.Length > 0 Then TxtArtel.Text = Mid(mPhoneno, 2, mPhoneno.Length) Else TxtArtel.Text = ""
            Call GenProfitAr()

            With myConn
                .Close()
            End With
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing here also covers the error path; the connection is already closed on
            ' success.
            With myConn
                .Close()
            End With
        End Try
    End Sub

    Private Sub AddArcodeParameter(ByVal mValue As String)
        Dim prm As Object
        ' Clearing is needed because myCmd is reused, or the second query would carry two
        ' parameters.
        myCmd.Parameters.Clear()
        prm = myCmd.CreateParameter()
        prm.ParameterName = "@Arcode"
        prm.Value = If(mValue Is Nothing, "", mValue)
        myCmd.Parameters.Add(prm)
    End Sub

    Private Sub BntYearar_Click(sender As Object, e As EventArgs) Handles BtnYearar.Click
        Call GenProfitAr()
    End Sub

End Class
