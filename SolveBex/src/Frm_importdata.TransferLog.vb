' Loads a comma-separated transfer log from the application folder and shows it as a Stimulsoft
' report, either as a preview or in the report designer. The check toolbar button starts the
' preview. ReadTransferLog opens a connection for the configured database type and runs a query
' whose five aliased columns give the Errorlogs table its layout. It then adds one row per log
' line and hands the dataset to the report template. Permission flags, the connection string,
' messages and the report folder come from shared state.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Preview is offered only while LbError is shown.
    ''' </summary>
    Private Sub ToolStripCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCheck.Click
        If LbError.Visible = True Then
            Call ReadTransferLog("P")
        End If
    End Sub

    Private Sub ReadTransferLog(ByVal mChkprintdata As String)
        Dim mySet As DataSet
        Dim mRepPath As String
        Dim mFilePos As String
        Dim mRow As DataRow
        Dim mLine As Integer

        ' "P" means preview and needs print permission; any other value opens the designer and
        ' needs design permission. "N" on the matching flag ends silently.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' A myDatabasetype outside 0 to 2 leaves myConn and myAdapter as they already were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim MyRpt As New Stimulsoft.Report.StiReport()
        Dim mySql As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySet = New DataSet
            ' Types, Logrow, Codes and Errors all alias Stcode, so they share its column type;
            ' Details aliases Stdes. Any rows matching the Where clause stay in the table ahead of
            ' the log lines.
            mySql = "Select Stcode As Types , Stcode As Logrow , Stcode As Codes , Stdes As Details , Stcode As Errors From Stcodemain "
            mySql = mySql & " Where Stcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            mySet = New DataSet
            myAdapter.Fill(mySet, "Errorlogs")

            mRepPath = Application.StartupPath & "\TransferLog.txt"
            ' A missing log exits with no message and no report; Finally still closes the
            ' connection.
            If Not System.IO.File.Exists(mRepPath) Then Exit Sub


            Using fileReader As System.IO.StreamReader = _
                                            System.IO.File.OpenText(mRepPath)
                Dim Line As String
                Dim mSplits() As String
                Line = fileReader.ReadLine
                While Line IsNot Nothing
                    ' Each line needs at least five fields: "A,3,X1,Desc,Bad" fills the five
                    ' columns in order. Fewer fields throw, which the Catch below reports, and
                    ' extra fields are dropped. A comma inside a field shifts every later field.
                    mSplits = Line.Split(",")
                    mRow = mySet.Tables("Errorlogs").NewRow
                    mRow("Types") = mSplits(0)
                    mRow("Logrow") = mSplits(1)
                    mRow("Codes") = mSplits(2)
                    mRow("Details") = mSplits(3)
                    mRow("Errors") = mSplits(4)
                    mySet.Tables("Errorlogs").Rows.Add(mRow)
                    Line = fileReader.ReadLine
                End While
                fileReader.Close()
            End Using

            ' Only preview reports an empty log; the designer still opens so the layout can be
            ' edited.
            If mChkprintdata = "P" Then
                If mySet.Tables("Errorlogs").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mFilePos = myReportPath & "\Rep_transferlog.mrt"

            MyRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            MyRpt.Load(mFilePos)
            MyRpt.Compile()

            MyRpt.RegData(mySet)
            If mChkprintdata = "P" Then
                MyRpt.Show()
            Else
                MyRpt.Design()
            End If

            myConn.Close()

        Catch ex As Exception
            ' Any failure, such as a missing template or a short log line, shows mErrorMsg
            ' followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub
End Class
