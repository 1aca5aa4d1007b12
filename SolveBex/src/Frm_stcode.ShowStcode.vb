' Loads one stock item, found by stock code or barcode, into this form: text boxes, combos, the
' picture, two grids, and five lookup combos shown as "code = description". The back end is picked
' by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql), which sets the provider-specific connection,
' command and adapter classes. Parameters are added through the generic IDbCommand interface.
' Every query runs on one connection opened at the start and shares the form fields myConn, myCmd,
' mySqldr and myAdapter, so each reader is closed before the next command runs. Any exception is
' shown as a warning and the connection is closed.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports Stimulsoft.Report
Imports DevComponents.DotNetBar.Controls


Partial Public Class Frm_stcode
    Inherits Form

#Region "Function Show data In Textbox"
    Private Function ShowStcodeParamMark(ByVal ParamName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & ParamName
    End Function

    ''' <summary>
    ''' Cmd is typed Object so both myCmd and an adapter's SelectCommand can be passed in; the cast
    ''' to IDbCommand lets one routine serve all three providers. The "@" name is set even for
    ''' OleDb, where only the order of the Add calls matters.
    ''' </summary>
    Private Sub ShowStcodeAddParam(ByVal Cmd As Object, ByVal ParamName As String, ByVal ParamValue As String)
        Dim DbCmd As IDbCommand = CType(Cmd, IDbCommand)
        Dim DbParam As IDbDataParameter = DbCmd.CreateParameter()
        DbParam.ParameterName = "@" & ParamName
        DbParam.Value = ParamValue
        DbCmd.Parameters.Add(DbParam)
    End Sub

    Private Sub ShowStcode(ByVal SeekCode As String)
        ' The picture is cleared first, so an empty code or an unknown item leaves no image from
        ' the previous item; an empty code returns before any connection is made.
        ClearPicture()
        If SeekCode.Length = 0 Then
            Return
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim SQLstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                ' ADO.NET only allows ConnectionString to change while the connection is closed,
                ' hence the close-then-set order.
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The same SeekCode is bound to both columns, so a typed stock code or a scanned
            ' barcode finds the item. Stcode is added before Barcodeitem to match the positional
            ' order OleDb needs.
            SQLstr = "Select * From View_stcode Where Stcode=" & ShowStcodeParamMark("Stcode") & " Or Barcodeitem=" & ShowStcodeParamMark("Barcodeitem") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Stcode", SeekCode)
                ShowStcodeAddParam(myCmd, "Barcodeitem", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' The return value of Read is ignored and HasRows decides the branch; if several rows
            ' match, only the first one read is shown.
            mySqldr.Read() 'read data from database
            Dim Stgroupcode As String = ""
            Dim Locationcode As String = ""
            Dim Brandcode As String = ""
            Dim Colorcode As String = ""
            Dim Classcode As String = ""

            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtStcode.Text = mySqldr.Item("Stcode").ToString()
                TxtStdes.Text = mySqldr.Item("Stdes").ToString()
                ' These five codes are kept for the lookups after the If block. When no row is
                ' found they stay "" and those lookups match nothing. A DBNull in one of these
                ' columns cannot convert to String and ends in the Catch.
                Stgroupcode = mySqldr.Item("Stgroupcode")
                TxtMinquan.Value = mySqldr.Item("Minquan")
                TxtMaxquan.Value = mySqldr.Item("Maxquan")
                ' Cuttype "Y" selects index 0; any other value selects index 1.
                If mySqldr.Item("Cuttype") = "Y" Then
                    ComboCuttype.SelectedIndex = 0
                Else
                    ComboCuttype.SelectedIndex = 1
                End If
                ' Costtype is stored 1-based, so a value of 2 selects combo index 1.
                ComboCosttype.SelectedIndex = mySqldr.Item("Costtype") - 1
                TxtStdcost.Value = mySqldr.Item("Stdcost")
                TxtStcount.Text = mySqldr.Item("Stcount").ToString()
                Locationcode = mySqldr.Item("Locationmain")
                TxtExpdate.Value = mySqldr.Item("Expdate")
                Brandcode = mySqldr.Item("Brandcode")
                Colorcode = mySqldr.Item("Colorcode")
                Classcode = mySqldr.Item("Classcode")
                TxtStmodel.Text = mySqldr.Item("Stmodel").ToString()
                TxtStsize.Text = mySqldr.Item("Stsize").ToString()
                ' Combined with the next If: "N" gives index 0, "F" gives index 2 (overriding the
                ' 1 set by Else), and any other value gives index 1.
                If mySqldr.Item("SNtype") = "N" Then
                    ComboSNtype.SelectedIndex = 0
                Else
                    ComboSNtype.SelectedIndex = 1
                End If
                If mySqldr.Item("SNtype") = "F" Then
                    ComboSNtype.SelectedIndex = 2
                End If

                ' The raw picture bytes are kept in mImmages and mBitConvert as well as decoded
                ' for display; a DBNull column leaves no image.
                If Not IsDBNull(mySqldr.Item("Stpicture")) Then
                    mImmages = mySqldr.Item("Stpicture")
                    mBitConvert = mySqldr.Item("Stpicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If

                ComboStminus.Text = mySqldr.Item("Stminus")
                TxtStcomments.Text = mySqldr.Item("Stcomments").ToString()
                LbStdayprocessdata.Text = mySqldr.Item("Stdayprocess")
                TxtSaleacc.Text = mySqldr.Item("Saleacc").ToString()
                TxtBuyacc.Text = mySqldr.Item("Buyacc").ToString()

                ' The box is checked when the column holds "N", and unchecked for any other value.
                If mySqldr.Item("Vatcalc") = "N" Then
                    CheckBoxVatcalc.Checked = True
                Else
                    CheckBoxVatcalc.Checked = False
                End If

                ' Closed here because the two adapters below run commands on the same open
                ' connection.
                mySqldr.Close()
                '=========================^ show on Grid=============================


                SQLstr = "Select * From Stcodecount Where Stcode= " & ShowStcodeParamMark("Stcode") & " Order By Stitem"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(SQLstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(SQLstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SQLstr, myConn)
                End Select
                ' Binds the code actually read into TxtStcode rather than SeekCode, so a barcode
                ' search still loads the count rows by stock code.
                ShowStcodeAddParam(myAdapter.SelectCommand, "Stcode", TxtStcode.Text)

                Dim myDataSet As DataSet = New DataSet
                ' Fill is given an already open connection, so it leaves the connection open for
                ' the queries that follow.
                myAdapter.Fill(myDataSet, "Stcodecount")
                GridControl.DataSource = myDataSet.Tables("Stcodecount")

                SQLstr = "Select * From Stdoclink Where Stcode= " & ShowStcodeParamMark("Stcode") & " Order By Stdoclinkitem"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(SQLstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(SQLstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SQLstr, myConn)
                End Select
                ShowStcodeAddParam(myAdapter.SelectCommand, "Stcode", TxtStcode.Text)

                ' A fresh DataSet, so the document-link grid binds to its own table and not the
                ' earlier one.
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "Stdoclink")
                GridControlStdoclink.DataSource = myDataSet.Tables("Stdoclink")
            End If
            ' On the found path the reader was already closed above; this close covers the no-row
            ' path before myCmd is reused.
            mySqldr.Close()

            '''''''''''''''''''''''''Group Code'''''''''''''''''''''''''''''
            SQLstr = "Select * From Stgroupcode Where Stgroupcode=" & ShowStcodeParamMark("Stgroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                ' Clearing is needed because myCmd is reused; parameters left from the previous
                ' query would break OleDb's positional binding and duplicate names for the others.
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Stgroupcode", Stgroupcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read() 'read data from database

            If mySqldr.HasRows = True Then
                ' The combo text is the code, then " = ", then the description, matching the other
                ' lookups below.
                ComboStgroupcode.Text = mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes")
            End If
            mySqldr.Close()
            '''''''''''''''''''''''''Locationmain '''''''''''''''''''''''
            SQLstr = "Select * From Locationcode Where Locationcode=" & ShowStcodeParamMark("Locationcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Locationcode", Locationcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read() 'read data from database

            If mySqldr.HasRows = True Then
                ' Unlike brand, colour and class, the location and group combos keep their
                ' previous text when no match is found.
                ComboLocationmain.Text = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()
            '''''''''''''''''''''''''Brandcode'''''''''''''''''''''''''
            SQLstr = "Select * From Brandcode Where Brandcode=" & ShowStcodeParamMark("Brandcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Brandcode", Brandcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read() 'read data from database

            If mySqldr.HasRows = True Then
                ComboBrandcode.Text = mySqldr.Item("Brandcode") & " = " & mySqldr.Item("Branddes")
            Else
                ComboBrandcode.Text = ""
            End If
            mySqldr.Close()
            '''''''''''''''''''''''''Colorcode'''''''''''''''''''''''''
            SQLstr = "Select * From Colorcode Where Colorcode=" & ShowStcodeParamMark("Colorcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Colorcode", Colorcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read() 'read data from database

            If mySqldr.HasRows = True Then
                ComboColorcode.Text = mySqldr.Item("Colorcode") & " = " & mySqldr.Item("Colordes")
            Else
                ComboColorcode.Text = ""
            End If
            mySqldr.Close()
            '''''''''''''''''''''''''Classcode'''''''''''''''''''''''''
            SQLstr = "Select * From Classcode Where Classcode=" & ShowStcodeParamMark("Classcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myConn
                .Parameters.Clear()
                ShowStcodeAddParam(myCmd, "Classcode", Classcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read() 'read data from database
            If mySqldr.HasRows = True Then
                ComboClasscode.Text = mySqldr.Item("Classcode") & " = " & mySqldr.Item("Classdes")
            Else
                ComboClasscode.Text = ""
            End If
            mySqldr.Close()
            ' Normal exit closes the shared connection; the Catch below does the same on failure.
            myConn.Close()

        Catch ex As Exception
            ' The exception text is appended to the form's mErrorMsg prefix and shown as a warning
            ' instead of being rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
