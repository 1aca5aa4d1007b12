' Proposes the next sale document number and loads existing sales into the sale form. Rundoc reads
' the Docno row for the current branch and writes a suggested number into TxtDocno. Leaving
' TxtDocno, or picking a sale in the Frm_seeksale dialog, passes a document number to ShowSale.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()

        Dim mySql As String
        Dim I As Integer
        Dim myParamName As String = "@BranchNo"

        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' Case 0 (OleDb) binds parameters by position, so the SQL uses "?" while the parameter
        ' added below keeps the name "@BranchNo".
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myParamName = "?"
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select

        mySql = ""

        Try
            With myConn
                ' Closes any connection still open from earlier work before the connection string
                ' is replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Docno" & " Where BranchNo = " & myParamName

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                mySqldr = .ExecuteReader()

            End With

            ' Read moves to the first row, and HasRows then guards a branch with no Docno row,
            ' which leaves TxtDocno unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then

                If myWorkBranch = "Y" Then

                    ' With ref "SA", branch "01" and run 41, this gives "SA01-" & RunDigit(42).
                    ' The stored run value is only read here, never written back.
                    TxtDocno.Text = Trim(mySqldr.Item("Saledocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Saledocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Saledocref")) & RunDigit(mySqldr.Item("Saledocrun") + 1)

                End If
            End If

            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", _
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim myFrm As New Frm_seeksale

        If myFormSize = "ORG" Then
            myFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myFrm.StartPosition = FormStartPosition.CenterScreen
        End If
        myFrm.ShowDialog(Me)
        myFrm.Dispose()

        ' A blank value after the dialog closes means no sale gets loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowSale(myFormParameterStrA)
        End If
        Return

    End Sub


    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Any non-empty text is looked up, including a number that Rundoc has just proposed.
        If TxtDocno.Text.Length > 0 Then
            ShowSale(TxtDocno.Text)
        End If
    End Sub


End Class
