Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the edited stock code. It checks the inputs, looks for barcode conflicts and asks for
    ''' confirmation. Then, in one transaction, it updates Stcodemain and its picture, rebuilds the
    ''' Stcodecount and Stdoclink rows from the two grids, and calls EdititemFHD before committing.
    ''' Any failure rolls back everything written so far.
    ''' </summary>
    Private Sub EditData()
        Dim msSQL As String
        Dim myDr As Object
        Dim i As Integer
        Dim zPrice As Decimal
        Dim mBytes() As Byte
        Dim mAccno As String
        Dim mSaleacc As String
        Dim mBuyacc As String
        ' When editing is not allowed the method leaves silently, with no message.
        If mCanedit = "N" Then Exit Sub

        If Trim(TxtStcode.Text).Length = 0 Then
            MessageBox.Show(mWarningPDMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(TxtStcount.Text).Length = 0 Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(ComboStgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningPDgroupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' An empty count grid gets the same warning as a blank count, since at least one count row
        ' is needed.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The grid is read through its focused row, so focus starts at the top and MoveNext keeps
        ' it in step with the counter. If no row has a Usecount value, nothing can be saved.
        GridView.MoveFirst()
        Dim bData As Boolean = False
        For i = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("Usecount")).Length() > 0 Then
                bData = True
                Exit For
            End If
            GridView.MoveNext()
        Next

        ' Focus is reset after the scan, because Exit For can leave it partway down. CheckBarcode
        ' and the insert loop both expect to start at the first row.
        GridView.MoveFirst()
        If bData = False Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' In mode "E", a barcode that already belongs to this same Stcode is not a conflict. The
        ' check runs against the stored rows before they are deleted and rewritten below.
        CheckBarcode("E")
        If Trim(mCheckBarcode).Length > 0 Then
            MessageBox.Show(mDupMsg & " Barcode : " & mCheckBarcode, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mCheckBarcode = ""
            Exit Sub
        End If
        ' MessageBox.Show returns a DialogResult, which is held in an Object and compared with No.
        myDr = MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If myDr = Windows.Forms.DialogResult.No Then Exit Sub
        If Mid(ComboCuttype.Text, 1, 1) = "N" Then
            ComboStminus.SelectedIndex = 0
        End If
        ' The provider objects are created fresh for each save. myDbType is used only to reach the
        ' type members (Binary, Image, LongBlob, VarChar) in the picture update, so its kind must
        ' match the provider chosen here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        msSQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()     'Check Conncetion
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets Transaction to myTr. The delete-and-reinsert steps then
            ' either all persist at Commit or all disappear on Rollback.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' SqlParam appends to myCmd.Parameters, so the collection is cleared before each
            ' statement. Otherwise the previous statement's values would be bound to the new one.
            myCmd.Parameters.Clear()
            msSQL = "Select * From  Stcodemain Where Stcode=" & SqlParam("Stcode", TxtStcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' If the code no longer exists, the form switches its title to Add mode and nothing is
            ' written. Finally closes the connection again.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Me.Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If
            mySqldr.Close()

            ' The accounts default to the text boxes. When myLinkaccount is "2", the accounts of
            ' the chosen stock group replace them, but only if that group row is found.
            mSaleacc = TxtSaleacc.Text
            mBuyacc = TxtBuyacc.Text

            If myLinkaccount = "2" Then
                myCmd.Parameters.Clear()
                msSQL = "Select * From  Stgroupcode Where Stgroupcode=" & SqlParam("Stgroupcode", GetStgroupcode())
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = msSQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mSaleacc = mySqldr.Item("Saleacc")
                    mBuyacc = mySqldr.Item("Buyacc")
                End If
                mySqldr.Close()
            End If


            ' A non-empty mPathfile means a new picture file was picked, and its bytes are read
            ' now. mBytes is only filled here and is only used under the same mPathfile check.
            If Trim(mPathfile).Length > 0 Then
                mBytes = File.ReadAllBytes(mPathfile)
            End If
            ' Cost type "4" forces ComboSNtype to its third entry and ComboStminus to its second
            ' before the update is built. Their first characters are what get stored.
            If Mid((ComboCosttype.Text), 1, 1) = "4" Then
                ComboSNtype.SelectedIndex = 2
                ComboStminus.SelectedIndex = 1
            End If
            myCmd.Parameters.Clear()
            ' Text fields go through SqlParam, while numeric values are concatenated directly.
            ' Stbarcode is always reset to an empty string.
            msSQL = "Update Stcodemain Set "
            msSQL = msSQL & "Stbarcode='', "
            msSQL = msSQL & "Stdes=" & SqlParam("Stdes", TxtStdes.Text) & ", "
            msSQL = msSQL & "Stgroupcode=" & SqlParam("Stgroupcode", GetStgroupcode()) & ", "
            msSQL = msSQL & "Minquan='" & TxtMinquan.Value & "', "
            msSQL = msSQL & "Maxquan='" & TxtMaxquan.Value & "', "
            msSQL = msSQL & "Cuttype='" & Mid(ComboCuttype.Text, 1, 1) & "', "
            msSQL = msSQL & "Costtype='" & Mid(ComboCosttype.Text, 1, 1) & "', "
            msSQL = msSQL & "Stdcost=" & TxtStdcost.Value & ", "
            msSQL = msSQL & "Stcount=" & SqlParam("Stcount", TxtStcount.Text) & ", "
            msSQL = msSQL & "Locationmain=" & SqlParam("Locationmain", GetLocationcode()) & ", "
            msSQL = msSQL & "Expdate=" & TxtExpdate.Value & ", "
            msSQL = msSQL & "Brandcode=" & SqlParam("Brandcode", GetBrandcode()) & ", "
            msSQL = msSQL & "Colorcode=" & SqlParam("Colorcode", GetColorcode()) & ", "
            msSQL = msSQL & "Classcode=" & SqlParam("Classcode", GetClasscode()) & ", "
            msSQL = msSQL & "Stmodel=" & SqlParam("Stmodel", TxtStmodel.Text) & ", "
            msSQL = msSQL & "Stsize=" & SqlParam("Stsize", TxtStsize.Text) & ", "
            msSQL = msSQL & "SNtype='" & Mid(ComboSNtype.Text, 1, 1) & "', "
            msSQL = msSQL & "Stminus='" & Mid(ComboStminus.Text, 1, 1) & "', "
            msSQL = msSQL & "Stcomments=" & SqlParam("Stcomments", TxtStcomments.Text) & ","
            msSQL = msSQL & "Saleacc=" & SqlParam("Saleacc", mSaleacc) & ","
            msSQL = msSQL & "Buyacc=" & SqlParam("Buyacc", mBuyacc) & ","
            ' The checkbox is inverted: checked stores Vatcalc 'N', unchecked stores 'Y'.
            If CheckBoxVatcalc.Checked = True Then
                msSQL = msSQL & "Vatcalc='N' "
            Else
                msSQL = msSQL & "Vatcalc='Y' "
            End If
            msSQL = msSQL & "Where Stcode=" & SqlParam("Stcode", TxtStcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The picture is saved in a separate statement with typed binary parameters, one per
            ' provider. It stores the new file's bytes if a file was picked, null if no image is
            ' shown, and otherwise the bytes held in mBitConvert.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    msSQL = "Update Stcodemain Set "
                    msSQL = msSQL & "Stpicture=Stpictures "
                    msSQL = msSQL & "Where Stcode=Stcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSQL
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Stpictures", myDbType.Binary, mBytes.Length).Value = mBytes
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Stpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Stpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        ' The picture parameter is added before the code parameter, matching the
                        ' order in which they appear in the statement text.
                        .Parameters.Add("Stcodes", myDbType.VarChar, 30).Value = TxtStcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 1
                    msSQL = "Update Stcodemain Set "
                    msSQL = msSQL & "Stpicture=@Stpictures "
                    msSQL = msSQL & "Where Stcode=@Stcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSQL
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Stpictures", myDbType.Image, mBytes.Length).Value = mBytes
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Stpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Stpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        .Parameters.Add("@Stcodes", myDbType.VarChar, 30).Value = TxtStcode.Text

                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 2
                    msSQL = "Update Stcodemain Set "
                    msSQL = msSQL & "Stpicture=@Stpictures "
                    msSQL = msSQL & "Where Stcode=@Stcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSQL
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Stpictures", myDbType.LongBlob, mBytes.Length).Value = mBytes
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Stpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Stpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Stcodes", myDbType.VarChar, 30).Value = TxtStcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            'Main Stcount
            myCmd.Parameters.Clear()
            ' All count rows for the code are deleted and then reinserted from the grid. This is
            ' how removed grid rows disappear, and the transaction restores them if a later insert
            ' fails.
            msSQL = "Delete From Stcodecount "
            msSQL = msSQL & "Where Stcode=" & SqlParam("Stcode", TxtStcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            ' Rows with a blank Usecount are skipped, but the counter still advances, so Stitem
            ' records the grid position. For example, if rows 1 and 3 are filled, Stitem gets 1
            ' and 3.
            For i = 0 To GridView.RowCount - 1
                zPrice = 0
                If Trim(GridView.GetFocusedRowCellValue("Usecount")).Length > 0 Then
                    ' With the second SNtype entry selected, the loop leaves at the first filled
                    ' row after row 0. So only the first grid row can ever be stored, and if it is
                    ' blank no count row is written at all.
                    If ComboSNtype.SelectedIndex = 1 Then
                        zPrice = 1
                        If i > 0 Then
                            Exit For
                        End If
                    Else
                        zPrice = GridView.GetFocusedRowCellValue("Stcut")
                    End If

                    myCmd.Parameters.Clear()
                    msSQL = "Insert Into Stcodecount(Stcode,Stitem,Usecount,Stcut,PriceA,PriceB,PriceC,PriceD,PriceE,Barcodeitem)"
                    msSQL = msSQL & "Values (" & SqlParam("Stcode", TxtStcode.Text) & ","
                    msSQL = msSQL & "" & i + 1 & ","
                    msSQL = msSQL & "" & SqlParam("Usecount", GridView.GetFocusedRowCellValue("Usecount")) & ","
                    ' The first grid row always stores Stcut 1. For example, a first row with
                    ' Stcut 12 is saved as 1, while a second row with Stcut 12 is saved as 12.
                    If i + 1 = 1 Then
                        zPrice = 1
                    End If
                    msSQL = msSQL & "" & zPrice & ","
                    msSQL = msSQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceA")) & ","
                    msSQL = msSQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceB")) & ","
                    msSQL = msSQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceC")) & ","
                    msSQL = msSQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceD")) & ","
                    msSQL = msSQL & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceE")) & ","
                    msSQL = msSQL & "" & SqlParam("Barcodeitem", GridView.GetFocusedRowCellValue("Barcodeitem")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()
            myCmd.Parameters.Clear()
            ' Document links use the same delete-and-reinsert pattern. Rows with a blank path are
            ' skipped, and Stdoclinkitem keeps the grid position.
            msSQL = "Delete From Stdoclink "
            msSQL = msSQL & "Where Stcode=" & SqlParam("Stcode", TxtStcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewStdoclink.MoveFirst()
            For i = 0 To GridViewStdoclink.RowCount - 1
                If Trim(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    msSQL = "Insert Into Stdoclink(Stcode,Stdoclinkitem,Stdoclinkday,Stdoclinkdes,Stdoclinkpath)"
                    msSQL = msSQL & "Values (" & SqlParam("Stcode", TxtStcode.Text) & ","
                    msSQL = msSQL & "" & i + 1 & ","
                    ' The CheckDate result is placed inside quotes as a literal, not passed as a
                    ' parameter.
                    msSQL = msSQL & "'" & CheckDate(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkday")) & "',"
                    msSQL = msSQL & "" & SqlParam("Stdoclinkdes", GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkdes")) & ","
                    ' Concatenating with "" turns a Nothing cell value into an empty string before
                    ' it is bound.
                    mAccno = "" & GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath")
                    msSQL = msSQL & "" & SqlParam("Stdoclinkpath", mAccno) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewStdoclink.MoveNext()
            Next

            GridViewStdoclink.MoveFirst()

            ' Parameters are cleared before EdititemFHD, which is called while the transaction is
            ' still open and before Commit.
            myCmd.Parameters.Clear()
            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            ' After a successful save the form is cleared only when myClearText is "Y", and
            ' mChkrundoc is reset to "N".
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' An error from Rollback is ignored, so the message shown is the original error and
            ' Finally still closes the connection.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Function SqlParam(ByVal mName As String, ByVal mValue As Object) As String
        myCmd.Parameters.AddWithValue("@" & mName, "" & mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

End Class
