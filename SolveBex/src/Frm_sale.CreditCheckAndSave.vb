' Checks a customer's credit limit before a sale is saved and sends the save to either the add or
' the edit path. ChkCreditAr opens the shared connection for the configured database, reads the
' customer's limit, then totals the open 'X' balances on other documents. ChkCreditArParam binds
' each query value as a parameter on the shared myCmd. SaveData checks permissions, calls
' SortItem, then picks AddData or EditData from the form mode.
Imports System.Data
Imports System.Data.SqlClient

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base

Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports Microsoft.Reporting.WinForms
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports DevExpress

Imports Stimulsoft
Imports Stimulsoft.Base
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components


Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form


    Public Function ChkCreditAr() As Boolean

        ' The provider is chosen by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL.
        ' The shared myConn and myCmd are rebuilt on each call.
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

        Dim mSQL As String

        Dim mCreditMoney As Decimal
        Dim mTotalRemain As Decimal

        mSQL = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Parameters are cleared first because ChkCreditArParam adds them while the SQL string
            ' is built. For OleDb the "?" markers bind by position, so the call order must match
            ' their order in the text.
            myCmd.Parameters.Clear()
            mSQL = "Select * From Arcode Where Arcode=" & ChkCreditArParam("Arcode", TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            mCreditMoney = 0
            With mySqldr
                If .HasRows = True Then
                    mCreditMoney = .Item("Arcreditmoney")
                End If
            End With
            mySqldr.Close()
            ' A zero limit, or no matching customer, means no limit applies, so the check passes
            ' without running the second query.
            If mCreditMoney = 0 Then
                myConn.Close()
                ChkCreditAr = True
                Return ChkCreditAr
            End If

            myCmd.Parameters.Clear()
            mSQL = "Select Sum(Totalcredit) As Totalremains From Arcard Where Arcode=" & ChkCreditArParam("Arcode", TxtArcode.Text) & " And Status='X' "
            ' Leaving out the current document stops an edited sale from counting its own earlier
            ' balance.
            mSQL = mSQL + " And Refdoc<>" & ChkCreditArParam("Refdoc", TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            mTotalRemain = 0
            With mySqldr
                If .HasRows = True Then
                    If Not IsDBNull(.Item("Totalremains")) Then
                        mTotalRemain = .Item("Totalremains")
                    End If
                End If
            End With
            mySqldr.Close()
            myConn.Close()
            ' With a limit of 10000, open balances of 7000 and this sale at 3500, the total is
            ' 10500, which is over 10000, so the result is False.
            If mTotalRemain + TxtTotalremain.Value > mCreditMoney Then
                ChkCreditAr = False
            Else
                ChkCreditAr = True
            End If

            Exit Function

        Catch ex As Exception
            ' After the message the function returns its default value of False, so an error
            ' blocks the sale just as an exceeded limit does.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Function
        End Try

    End Function

    Private Function ChkCreditArParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()

        ' When both rights are "N" the user may neither add nor edit, so nothing is saved.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        Call SortItem()

        ' ChkMode gets the mode from the form caption. "A" adds a new document, and any other
        ' value edits an existing one.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If

    End Sub

End Class
