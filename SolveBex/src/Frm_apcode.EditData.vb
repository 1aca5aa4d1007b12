Imports DevExpress.XtraGrid.Views
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        '*<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType

            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType

            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        Dim mStr As String = ""
        Try
            '---check Apcode---
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mStr = "Select * From  Apcode Where Apcode='" & QuoteText(TxtApcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
            End With

            mySqldr = myCmd.ExecuteReader()
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If

            mySqldr.Close()          'Close Reader
            '---------------------------------------------------------------------------- Apcode
            Dim myUploadfile As Byte()
            If Trim(mPathfile).Length > 0 Then
                myUploadfile = System.IO.File.ReadAllBytes(mPathfile)
            End If

            mStr = "Update Apcode Set "
            mStr = mStr & "Aptitle='" & QuoteText(TxtAptitle.Text) & "', "
            mStr = mStr & "Apname='" & QuoteText(TxtApname.Text) & "', "
            mStr = mStr & "Apcallname='" & QuoteText(TxtApcallname.Text) & "', "
            mStr = mStr & "Apgroupcode='" & GetApgroupcode() & "', "
            mStr = mStr & "Apaddr1='" & QuoteText(TxtApaddr1.Text) & "', "
            mStr = mStr & "Apaddr2='" & QuoteText(TxtApaddr2.Text) & "', "

            mStr = mStr & "Apdocaddr1='" & QuoteText(TxtApdocaddr1.Text) & "', "
            mStr = mStr & "Apdocaddr2='" & QuoteText(TxtApdocaddr2.Text) & "', "

            mStr = mStr & "Apemail='" & QuoteText(TxtApemail.Text) & "', "
            mStr = mStr & "Apwebsite='" & QuoteText(TxtApwebsite.Text) & "', "
            mStr = mStr & "Apbirthday='" & QuoteText(TxtApbirthday.Text) & "', "
            '--------------------------Apsex,Aplevel------------------------------
            If ComboApsex.SelectedIndex = 0 Then           'N
                mStr = mStr & "Apsex='N', "
            ElseIf ComboApsex.SelectedIndex = 1 Then       'M
                mStr = mStr & "Apsex='M', "
            ElseIf ComboApsex.SelectedIndex = 2 Then       'F
                mStr = mStr & "Apsex='F', "
            End If

            If ComboAplevel.SelectedIndex = 0 Then           'A
                mStr = mStr & "Aplevel='A', "
            ElseIf ComboAplevel.SelectedIndex = 1 Then       'B
                mStr = mStr & "Aplevel='B', "
            ElseIf ComboAplevel.SelectedIndex = 2 Then       'C
                mStr = mStr & "Aplevel='C', "
            ElseIf ComboAplevel.SelectedIndex = 3 Then       'D
                mStr = mStr & "Aplevel='D', "
            ElseIf ComboAplevel.SelectedIndex = 4 Then       'E
                mStr = mStr & "Aplevel='E', "
            ElseIf ComboAplevel.SelectedIndex = 5 Then       'F
                mStr = mStr & "Aplevel='F', "
            End If
            '----------------------------------------------------------
            mStr = mStr & "Apcreditmoney=" & Convert.ToString(TxtApcreditmoney.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            mStr = mStr & "Apcreditday=" & Convert.ToString(TxtApcreditday.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "

            mStr = mStr & "Apcomments='" & QuoteText(TxtApcomments.Text) & "',"

            mStr = mStr & "Latitude='" & QuoteText(TxtLatitude.Text) & "', "
            mStr = mStr & "Longitude='" & QuoteText(TxtLongitude.Text) & "',"
            mStr = mStr & "Aptaxid='" & QuoteText(TxtAptaxid.Text) & "',"
            mStr = mStr & "Apbranchcode='" & QuoteText(Trim(TxtApbranchcode.Text)) & "',"
            mStr = mStr & "Acccode='" & QuoteText(Trim(TxtAcccode.Text)) & "' "
            mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '----------------------------------------------------------------------------
            Select Case myDatabasetype
                Case 0   'Access
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=Appictures "
                    mStr = mStr & "Where Apcode=Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Appictures", myDbType.Binary, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("Appictures", myDbType.Binary).Value = DBNull.Value
                        Else
                            .Parameters.Add("Appictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                        End If

                        '---------------------------------------------   where
                        .Parameters.Add("Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 1   '-- SQL
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=@Appictures "
                    mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.Image, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.Image).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                        End If

                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 2  '----- MySQL
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=@Appictures "
                    mStr = mStr & "Where Apcode=@Apcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                        End If

                        '---------------------------------------------   where
                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            '------------------------------ Delete Apphone
            mStr = "Delete From Apphone "
            mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            For K As Integer = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Apphoneno")).Length > 0 Then
                    mStr = "Insert Into Apphone(Apcode,Apphonetype,Apphoneno,Apphoneext)"
                    mStr = mStr & " Values ('" & QuoteText(TxtApcode.Text) & "',"
                    mStr = mStr & "'" & Mid(GridView.GetFocusedRowCellValue("Apphonetype"), 1, 1) & "',"
                    mStr = mStr & "'" & QuoteText(GridView.GetFocusedRowCellValue("Apphoneno")) & "',"
                    mStr = mStr & "'" & QuoteText(GridView.GetFocusedRowCellValue("Apphoneext")) & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            '------------------------------ Delete Apcontact
            mStr = "Delete From Apcontact "
            mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewContact.MoveFirst()
            For K As Integer = 0 To GridViewContact.RowCount - 1
                If Trim(GridViewContact.GetFocusedRowCellValue("Apcontactname")).Length > 0 Then
                    mStr = "Insert Into Apcontact(Apcode,Apcontacttitle,Apcontactname,Apcontactposition,Apcontacttel,"
                    mStr = mStr & "Apcontactmail,Apcontactbirthday)"
                    mStr = mStr & "Values ('" & QuoteText(TxtApcode.Text) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontacttitle")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontactname")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontactposition")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontacttel")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontactmail")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewContact.GetFocusedRowCellValue("Apcontactbirthday")) & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridViewContact.MoveNext()
            Next
            GridViewContact.MoveFirst()


            '------------------------------ Delete Apdoclink
            mStr = "Delete From Apdoclink "
            mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewApdoclink.MoveFirst()
            For K As Integer = 0 To GridViewApdoclink.RowCount - 1
                If GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath").ToString.Length > 0 Then
                    mStr = "Insert Into Apdoclink(Apcode,Apdoclinkitem,Apdoclinkday,Apdoclinkdes,Apdoclinkpath)"
                    mStr = mStr & " Values ('" & QuoteText(TxtApcode.Text) & "',"
                    mStr = mStr & "'" & K + 1 & "',"
                    mStr = mStr & "'" & CheckDate(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkday")) & "',"
                    mStr = mStr & "'" & QuoteText(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkdes")) & "',"
                    '-- MySQL needs the backslashes doubled
                    If myDatabasetype = 2 Then
                        Dim s As String = Replace(CType(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath"), String), "\", "\\")
                        mStr = mStr & "'" & s & "')"
                    Else
                        mStr = mStr & "'" & GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath") & "')"
                    End If


                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridViewApdoclink.MoveNext()
            Next
            GridViewApdoclink.MoveFirst()

            '--------------------------item
            EdititemFHD()

            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
                ' This catch block will be entered if the connection 
                ' failed to open in the first place.
            End Try

        Finally
            myConn.Close()
        End Try

    End Sub

    Private Function QuoteText(ByVal value As Object) As String
        ' A quote in the text is doubled so that it stays inside the SQL literal.
        Return Replace("" & value, "'", "''")
    End Function

End Class
