' Holds three presale-form handlers that look values up in the configured database: changing the
' sale type recomputes the due date from the customer's credit days, and two buttons open modal
' search dialogs for a promotion code and a person code. After each dialog closes, the handlers
' read the shared myFormParameterStrA. The database handlers share the form-level myConn, myCmd
' and mySqldr, which are rebuilt for the provider chosen by myDatabasetype on every call.
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub ComboBuytype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSaletype.SelectedIndexChanged
        Dim loopStr As String

        ' When mChkLoop is False the handler returns before touching the database, leaving
        ' TxtDateline unchanged.
        If mChkLoop = False Then Exit Sub

        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        loopStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only index 1 reads the customer's credit terms. Every other index makes the due date
            ' equal to TxtDays.
            If ComboSaletype.SelectedIndex = 1 Then
                ' OleDb takes the positional "?" placeholder, while the other providers bind the
                ' named @Arcode. The parameter below carries that name in both cases, and OleDb
                ' matches it by position.
                loopStr = "Select * From Arcode Where Arcode=" & If(myDatabasetype = 0, "?", "@Arcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = loopStr
                    .Connection = myConn
                    .Parameters.Clear()
                    Dim prm As Object = .CreateParameter()
                    prm.ParameterName = "@Arcode"
                    prm.Value = TxtArcode.Text
                    .Parameters.Add(prm)
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                Dim tmp_custtype As String = ""

                ' When no Arcode row matches, TxtDateline keeps its previous value. With an
                ' Arcreditday of 30, the due date becomes TxtDays plus 30 days.
                If mySqldr.HasRows = True Then
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                End If
                mySqldr.Close()
            Else
                TxtDateline.DateTime = TxtDays.DateTime
            End If
            myConn.Close()

        Catch ex As Exception
            ' Any failure is shown as mErrorMsg followed by the exception text, and the connection
            ' is then closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPromotioncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPromotioncode.Click
        Dim frm As New Frm_seekpromotionreduce

        ' "ORG" places the dialog at myScreenX/myScreenY and "FHD" centres it. Any other value
        ' keeps the dialog's own start position.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' its result is no longer needed.
        frm.Dispose()
        ' A blank or whitespace-only result clears the promotion code. Otherwise the returned code
        ' is copied in.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtPromotioncode.Text = myFormParameterStrA
        Else
            TxtPromotioncode.Text = ""
        End If
    End Sub

    Private Sub BtnSeekPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim frm As New Frm_seekpersoncode

        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Unlike the promotion lookup, a blank result leaves the current person code untouched.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Looks SeekCode up in the Personcode table and writes the stored Personcode value into
    ''' TxtPersoncode. When no row matches, the text box is left as it was.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String)
        Dim loopStr As String
        ' An empty code returns before any connection is opened.
        If SeekCode.Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        loopStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            loopStr = "Select * From Personcode Where Personcode=" & If(myDatabasetype = 0, "?", "@Personcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = loopStr
                .Connection = myConn
                .Parameters.Clear()
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@Personcode"
                prm.Value = SeekCode
                .Parameters.Add(prm)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                mySqldr.Close()
            End If
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

End Class
