' Loads one HoldTax record, looked up by its document number, into the edit controls of this form.
' ShowTax picks connection and command objects for the active database type and opens the shared
' myConn using myStrConn. It then runs one parameterized query and copies each column of the first
' row into its matching control. The connection is closed on success and on error, so each call
' opens a fresh one.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form
#Region "Shown Data"
    ''' <summary>
    ''' SeekCode is the Docno to look up; an empty value returns before any connection is opened,
    ''' and a number with no match leaves every control unchanged.
    ''' </summary>
    Private Sub ShowTax(ByVal SeekCode As String)
        ' The myConn and myCmd fields are replaced on every call, so the command and connection
        ' used below always share the same provider.
        Select Case myDatabasetype
            Case DatabaseType.Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DatabaseType.Sql
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DatabaseType.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySQL As String
        Dim myDr As OleDbDataReader
        Dim mySqlClientDr As SqlDataReader
        Dim myMySqlDr As MySqlDataReader
        Try
            If SeekCode.Length = 0 Then
                Exit Sub
            End If
            With myConn
                ' Closing first lets Open run even if the field still held an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb matches the ? placeholder by position, while SqlClient and MySql bind by the
            ' @Docno name, so the one parameter below serves all three texts.
            If myDatabasetype = DatabaseType.Access Then
                mySQL = "Select * From HoldTax Where Docno=?"
            Else
                mySQL = "Select * From HoldTax Where Docno=@Docno"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' CreateParameter returns the provider's own parameter type; holding it as Object
                ' lets the same lines set the name and value for any of the three providers.
                Dim docParam As Object = .CreateParameter()
                docParam.ParameterName = "@Docno"
                docParam.Value = SeekCode
                .Parameters.Add(docParam)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row, and HasRows is checked after it; with no match it is
            ' False and the fill is skipped. Only the first row is used if Docno is duplicated.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A found record puts the form into Edit mode, shown in the title through SetMode.
                Me.Text = SetMode(mFormtext, "Edit")
                ' Columns are copied by name with implicit conversion. A DBNull in any of them
                ' throws, which jumps to Catch and leaves the controls filled so far as they are.
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtAptaxno.Text = mySqldr.Item("Aptaxid")
                TxtBranchcodeap.Text = mySqldr.Item("Apbranchcode")
                TxtApno.Text = mySqldr.Item("ApID")
                TxtDay1.DateTime = mySqldr.Item("Day1")
                TxtDay2.DateTime = mySqldr.Item("Day2")
                TxtDay3.DateTime = mySqldr.Item("Day3")
                TxtDay4.DateTime = mySqldr.Item("Day4")
                TxtDay5.DateTime = mySqldr.Item("Day5")
                TxtDay6.DateTime = mySqldr.Item("Day6")
                TxtDay7.DateTime = mySqldr.Item("Day7")
                TxtDay8.DateTime = mySqldr.Item("Day8")
                TxtDay9.DateTime = mySqldr.Item("Day9")
                TxtDay10.DateTime = mySqldr.Item("Day10")
                TxtDay11.DateTime = mySqldr.Item("Day11")
                TxtDay12.DateTime = mySqldr.Item("Day12")
                TxtDay13.DateTime = mySqldr.Item("Day13")
                TxtMoney1.Value = mySqldr.Item("Money1")
                TxtMoney2.Value = mySqldr.Item("Money2")
                TxtMoney3.Value = mySqldr.Item("Money3")
                TxtMoney4.Value = mySqldr.Item("Money4")
                TxtMoney5.Value = mySqldr.Item("Money5")
                TxtMoney6.Value = mySqldr.Item("Money6")
                TxtMoney7.Value = mySqldr.Item("Money7")
                TxtMoney8.Value = mySqldr.Item("Money8")
                TxtMoney9.Value = mySqldr.Item("Money9")
                TxtMoney10.Value = mySqldr.Item("Money10")
                TxtMoney11.Value = mySqldr.Item("Money11")
                TxtMoney12.Value = mySqldr.Item("Money12")
                TxtMoney13.Value = mySqldr.Item("Money13")
                TxtRate1.Value = mySqldr.Item("Rate1")
                TxtRate2.Value = mySqldr.Item("Rate2")
                TxtRate3.Value = mySqldr.Item("Rate3")
                TxtRate4.Value = mySqldr.Item("Rate4")
                TxtRate5.Value = mySqldr.Item("Rate5")
                TxtRate6.Value = mySqldr.Item("Rate6")
                TxtRate7.Value = mySqldr.Item("Rate7")
                TxtRate8.Value = mySqldr.Item("Rate8")
                TxtRate9.Value = mySqldr.Item("Rate9")
                TxtRate10.Value = mySqldr.Item("Rate10")
                TxtRate11.Value = mySqldr.Item("Rate11")
                TxtRate12.Value = mySqldr.Item("Rate12")
                TxtRate13.Value = mySqldr.Item("Rate13")
                TxtTotal1.Value = mySqldr.Item("Total1")
                TxtTotal2.Value = mySqldr.Item("Total2")
                TxtTotal3.Value = mySqldr.Item("Total3")
                TxtTotal4.Value = mySqldr.Item("Total4")
                TxtTotal5.Value = mySqldr.Item("Total5")
                TxtTotal6.Value = mySqldr.Item("Total6")
                TxtTotal7.Value = mySqldr.Item("Total7")
                TxtTotal8.Value = mySqldr.Item("Total8")
                TxtTotal9.Value = mySqldr.Item("Total9")
                TxtTotal10.Value = mySqldr.Item("Total10")
                TxtTotal11.Value = mySqldr.Item("Total11")
                TxtTotal12.Value = mySqldr.Item("Total12")
                TxtTotal13.Value = mySqldr.Item("Total13")

                ' A check column maps to checked only for exactly "Y". Any other value, such as
                ' "N" or "y", leaves the box unchecked.
                If mySqldr.Item("Check1") = "Y" Then ChkTax1.Checked = True Else ChkTax1.Checked = False
                If mySqldr.Item("Check2") = "Y" Then ChkTax2.Checked = True Else ChkTax2.Checked = False
                If mySqldr.Item("Check3") = "Y" Then ChkTax3.Checked = True Else ChkTax3.Checked = False
                If mySqldr.Item("Check4") = "Y" Then ChkTax4.Checked = True Else ChkTax4.Checked = False
                If mySqldr.Item("Check5") = "Y" Then ChkTax5.Checked = True Else ChkTax5.Checked = False
                If mySqldr.Item("Check6") = "Y" Then ChkTax6.Checked = True Else ChkTax6.Checked = False
                If mySqldr.Item("Check7") = "Y" Then ChkTax7.Checked = True Else ChkTax7.Checked = False
                If mySqldr.Item("Check8") = "Y" Then ChkTax8.Checked = True Else ChkTax8.Checked = False

                TxtComments.Text = mySqldr.Item("Comments")
                TxtTotalmoney.Value = mySqldr.Item("Totalmoney")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtDes.Text = mySqldr.Item("Des")
            End If
            ' The reader is closed before the connection it reads from.
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Errors are reported to the user rather than rethrown, so the caller cannot tell
            ' whether the record was loaded. The message is mErrorMsg followed by the exception
            ' text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
