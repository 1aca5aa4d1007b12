' Fills the transfer form's person fields and its two location lists from the database, and opens
' lookup dialogs for stock items and serial numbers. Each database routine makes a new connection
' of the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL), opens it with
' myStrConn and reads through the shared mySqldr reader. While it works, mChkLoop is False.
' ShowPerson sets it back only after a successful read, and SetLocation sets it back in Finally.
' The dialog handlers fill a child form, show it modally, then read its result from the shared
' myFormParameterStr fields.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports _Excel = Microsoft.Office.Interop.Excel

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up one person code and copies its code and name into the text boxes. An empty code
    ''' returns without touching the database, and a code with no match leaves both boxes unchanged.
    ''' </summary>
    Private Sub ShowPerson(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Str As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '------------------------------------
            If myDatabasetype = 0 Then
                ' OleDb binds by position with "?", so the parameter name matters only for the SQL
                ' Server and MySQL branches, which bind by @Personcode.
                Str = "Select * From Personcode Where Personcode=?"
            Else
                Str = "Select * From Personcode Where Personcode=@Personcode"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is created through the command and held as Object, so the same
                ' lines work for all three provider types.
                Dim Prm As Object = .CreateParameter()
                Prm.ParameterName = "@Personcode"
                Prm.Value = SeekDoc
                .Parameters.Add(Prm)
                mySqldr = .ExecuteReader()
            End With
            ' A single Read moves to the first row, and HasRows guards the column reads when
            ' nothing matched.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersonname.Text = mySqldr.Item("Personname")
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Needs a document number first. Only rows whose SNtype is "Y" open the serial-number dialog,
    ''' prefilled with the document, stock code, description and item number.
    ''' </summary>
    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim Frm As New Frm_sntemparadd
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Any
            ' other value keeps the dialog's own start position.
            If myFormSize = "ORG" Then
                Frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                Frm.StartPosition = FormStartPosition.CenterScreen
            End If
            Frm.TxtDocno.Text = TxtDocno.Text
            Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            Frm.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            Frm.ShowDialog(Me)
            ' The dialog returns a quantity here. For example, "3" sets Quan to 3, while "0" sets
            ' Quan to 0 and also zeroes Amount. A blank result leaves the row as it was.
            If Trim(myFormParameterStrA).Length > 0 Then
                If CDec(myFormParameterStrA) > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                ElseIf CDec(myFormParameterStrA) = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                End If
            End If
        End If
        ' Reached on every path except the early return for a missing document number.
        Me.KeyPreview = False
    End Sub

   
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' The escaped slashes keep "/" as the separator in any culture, so after the split, field
        ' 2 is the four-digit year.
        Dim DateByDoc1 As String = TxtDays.DateTime.ToString("dd\/MM\/yyyy")
        Dim Frm As New Frm_seekstcard
        If myFormSize = "ORG" Then
            Frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Frm.StartPosition = FormStartPosition.CenterScreen
        End If
        Frm.TxtDays.DateTime = TxtDays.DateTime
        Frm.TxtDayschk.DateTime = TxtDays.DateTime
        Frm.LbYears.Text = DateByDoc1.Split("/"c)(2)
        Frm.ShowDialog(Me)
        ' A modal form is not disposed when it closes, so it is released here. Its result has
        ' already been copied into the shared fields.
        Frm.Dispose()
        ' A non-empty first field means an item was picked, and fields A to E go to ShowStcode.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA, myFormParameterStrB, myFormParameterStrC, myFormParameterStrD, myFormParameterStrE)
        End If
    End Sub

    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetLocation()
    End Sub

    ''' <summary>
    ''' Reloads the source and destination location lists with the same "code = description"
    ''' entries, sorted by code. Only the connection is recreated, so myCmd must already hold a
    ''' command of the matching provider type.
    ''' </summary>
    Private Sub SetLocation()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        Dim Str As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Str = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Both lists are cleared first so that repeated refreshes do not duplicate entries.
            RpLocationsrc.Items.Clear()
            RpLocationdes.Items.Clear()
            Do While mySqldr.Read
                RpLocationsrc.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                RpLocationdes.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs whether or not the query failed, so the flag and the connection are always
            ' restored.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Opens the same stock search as BtnAddItem, but passes only the document date, not the check
    ''' date or the year label.
    ''' </summary>
    Private Sub RpStcodes_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcodes.ButtonClick
        Dim Frm As New Frm_seekstcard
        If myFormSize = "ORG" Then
            Frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Frm.StartPosition = FormStartPosition.CenterScreen
        End If
        Frm.TxtDays.DateTime = TxtDays.DateTime
        Frm.ShowDialog(Me)
        Frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA, myFormParameterStrB, myFormParameterStrC, myFormParameterStrD, myFormParameterStrE)
        End If
    End Sub
End Class
