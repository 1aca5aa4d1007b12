' Looks up one customer by code in the Arcode table and shows its code, title with name, and both
' address lines on the form. It then builds a phone list from Arphone and calls GenProfitAr. Both
' queries reuse the shared myConn, myCmd and mySqldr, so each reader is closed before the command
' runs again. AddArcodeParameter must run before each query, since it replaces the command's only
' parameter.
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraPivotGrid
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    Public Sub ShowArcode(ByVal mArcode As String)
        Dim ds As DataSet, mLoop As Integer
        Dim mSqltext As String, mSqldrlanguage As OleDbDataReader
        Dim mSqldrlanguageSql As SqlDataReader
        Dim mSqldrlanguageMy As MySqlDataReader
        Try
            ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
            ' other value leaves myConn and myCmd as they were.
            If myDatabasetype = 0 Then
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            ElseIf myDatabasetype = 1 Then
                myConn = New SqlConnection
                myCmd = New SqlCommand
            ElseIf myDatabasetype = 2 Then
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
            End If
            mSqltext = ""
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position with a ?, while the other providers match the
            ' named @Arcode.
            Dim mParamText As String = If(myDatabasetype = 0, "?", "@Arcode")
            mSqltext = "Select * From Arcode "
            mSqltext = mSqltext & "Where Arcode=" & mParamText & " "
            AddArcodeParameter(mArcode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqltext
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArname.Text = mySqldr.Item("Artitle") & " " & mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1") & " " & mySqldr.Item("Araddr2")
            Else
                TxtArcode.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
            End If
            mySqldr.Close()
            Dim mArtel As String = "", mNotel As Integer = 0
            mSqltext = "Select * From Arphone Where Arcode=" & mParamText & " "
            ' Uses the code read back from the first query, so a customer that was not found is
            ' queried with an empty string.
            AddArcodeParameter(TxtArcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqltext
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            mArtel = ""
            mNotel = 0
            While mySqldr.Read
                ' Phones of type 4 are skipped, and only the first two of the rest are kept, each
                ' with a leading comma. For example, 021 with ext 12 followed by 089 gives
                ' ,021-12,089.
                If mySqldr.Item("Arphonetype") <> "4" Then
                    mNotel += 1
                    If mNotel < 3 Then
                        mArtel = mArtel & "," + mySqldr.Item("Arphoneno")
                        If mySqldr.Item("Arphoneext").Length <> 0 Then
                            mArtel = mArtel & "-" & mySqldr.Item("Arphoneext")
                        End If
                    End If
                End If
            End While
            mySqldr.Close()

            If mArtel.Length > 0 Then
                ' Drops the leading comma, turning ,021-12,089 into 021-12,089.
                TxtArtel.Text = Mid(mArtel, 2, mArtel.Length)
            Else
                TxtArtel.Text = ""
            End If

            GenProfitAr()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    Private Sub AddArcodeParameter(ByVal mValue As String)
        Dim mParam As Object
        ' Clears the list first so that repeated calls leave exactly one parameter on the shared
        ' command.
        myCmd.Parameters.Clear()
        mParam = myCmd.CreateParameter()
        mParam.ParameterName = "@Arcode"
        ' A Nothing code is sent as an empty string.
        mParam.Value = If(mValue, "")
        myCmd.Parameters.Add(mParam)
    End Sub
    Private Sub BntYearar_Click(sender As Object, e As EventArgs) Handles BtnYearar.Click
        ' Recomputes the profit figures without reloading the customer fields.
        GenProfitAr()
    End Sub
End Class
