' Builds barcode label data from the rows of a grid and either previews the resulting report or
' opens it in the report designer. It also lets a grid button open a stock-code search dialog.
' PrintData opens a connection of the configured provider into the form-level myConn and fills a
' table from View_stcode to get the selected columns' layout. It then adds one copy of a grid row
' for each unit of its Quan value and hands the table to a Stimulsoft template chosen by radio
' button. The connection, adapter, connection string, report path and message fields are shared
' state on the form; the connection is closed on every exit path through the Finally block.
Imports MySql.Data
Imports Stimulsoft.Report

Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A mode of "P" previews the report with Show, and any other value opens the designer. Before
    ''' anything else, the matching permission field (mCanprint or mCandesign) is checked, and a
    ''' value of "N" ends the call with no connection opened.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Return
            End If
        Else
            If mCandesign = "N" Then
                Return
            End If
        End If
        ' The myDatabasetype values 0, 1 and 2 select OleDb, SQL Server and MySQL. Any other value
        ' leaves myConn holding whatever object it held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim report As New StiReport()
        Dim mSqlSelect As String = ""
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ADO.NET connections do not allow ConnectionString to change while open, so an
                ' open connection is closed before the string is assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' This branch builds labels for every row of the grid.
            If Me.RadioButton1.Checked = True Then

                ' The aliases Price, Quan and Pricetype give the table the column names that the
                ' copy loop below writes to. The Stcode = 'Blank' filter is meant to return only
                ' the layout, and any rows it does return stay in the table.
                mSqlSelect = "Select Stcode,Stdes,Usecount,Barcodeitem,PriceA As Price"
                mSqlSelect = mSqlSelect + " ,Minquan As Quan,Cuttype As Pricetype"
                mSqlSelect = mSqlSelect + " From View_stcode Where Stcode = 'Blank'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlSelect, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlSelect, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSqlSelect, myConn)
                End Select
                Dim mdataset1 As New DataSet()
                myAdapter.Fill(mdataset1, "View_stcode")

                Dim mI As Integer = 0
                Dim mNumrecord As Integer
                ' The focused row is saved because the loop below moves focus row by row, and
                ' every cell read uses GetFocusedRowCellValue.
                mI = GridView.FocusedRowHandle
                Me.ProgressBar.Maximum = GridView.RowCount
                Me.ProgressBar.Minimum = 0
                GridView.MoveFirst()
                ' For example, grid rows with Quan 3, 0 and 2 add three copies of the first row
                ' and two of the third, giving five label rows. The row with Quan 0 adds none
                ' because its inner loop runs from 0 to -1.
                For mIRec As Integer = 0 To GridView.RowCount - 1
                    mNumrecord = 0
                    mNumrecord = GridView.GetFocusedRowCellValue("Quan")
                    For mIRecQty As Integer = 0 To mNumrecord - 1
                        Dim newRecord As DataRow = mdataset1.Tables("View_stcode").NewRow
                        newRecord.Item("Barcodeitem") = GridView.GetFocusedRowCellValue("Barcodeitem")
                        newRecord.Item("Stdes") = Me.GridView.GetFocusedRowCellValue("Stdes")
                        newRecord.Item("Usecount") = Me.GridView.GetFocusedRowCellValue("Usecount")
                        newRecord.Item("Pricetype") = Me.GridView.GetFocusedRowCellValue("Pricetype")
                        newRecord.Item("Quan") = Me.GridView.GetFocusedRowCellValue("Quan")
                        newRecord.Item("Price") = Me.GridView.GetFocusedRowCellValue("Price")
                        If newRecord.Item("Quan") > 0 Then
                            mdataset1.Tables("View_stcode").Rows.Add(newRecord)
                        End If
                    Next
                    GridView.MoveNext()
                    ' The bar shows mIRec, which is one behind the rows done, so it is pushed to
                    ' Maximum once the loop ends.
                    Me.ProgressBar.Value = mIRec
                Next
                Me.ProgressBar.Value = Me.ProgressBar.Maximum
                If mChkprintdata = "P" Then
                    ' Only preview mode stops on an empty table. Design mode goes on with no rows
                    ' so the template can still be edited.
                    If mdataset1.Tables("View_stcode").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub inside the Try still runs the Finally block, which closes the
                        ' connection a second time; calling Close on an already closed ADO.NET
                        ' connection is allowed.
                        Me.GridView.FocusedRowHandle = mI
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Me.GridView.FocusedRowHandle = mI
                Dim mReportName As String = ""
                ' The template file depends on which of RadioButton4, 5 or 6 is checked. If none
                ' of them is checked, mReportName stays empty.
                If Me.RadioButton4.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode128b.mrt"
                ElseIf Me.RadioButton5.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode39.mrt"
                ElseIf Me.RadioButton6.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode13.mrt"
                End If
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportName)
                ' The template is compiled before the variables are set, so Showcondition,
                ' Companyname and Printname are assigned on the compiled report.
                report.Compile()
                report("Showcondition") = CheckBoxShowprice.Checked
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                ' The dataset is registered with its table named View_stcode, the name given when
                ' the adapter filled it.
                report.RegData(mdataset1)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
            ' This branch builds labels for the focused row only, repeated Quan times.
            If Me.RadioButton2.Checked = True Then
                ' A Return inside the Try block still passes through Finally, so the cursor is
                ' reset and the connection is closed.
                If GridView.GetFocusedRowCellValue("Quan") <= 0 Then Return

                mSqlSelect = "Select Stcode,Stdes,Usecount,Barcodeitem,PriceA As Price"
                mSqlSelect = mSqlSelect + " ,Minquan As Quan,Cuttype As Pricetype"
                mSqlSelect = mSqlSelect + " From View_stcode Where Stcode = 'Blank'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlSelect, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlSelect, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSqlSelect, myConn)
                End Select
                Dim mdataset1 As New DataSet()
                myAdapter.Fill(mdataset1, "View_stcode")

                Dim mI As Integer = 0
                Dim mNumrecord As Integer = 0
                mI = GridView.FocusedRowHandle
                ' For example, if the focused row has Quan 4, the loop adds four identical rows
                ' and the progress bar runs from 0 to 4.
                mNumrecord = GridView.GetFocusedRowCellValue("Quan")
                Me.ProgressBar.Maximum = mNumrecord
                Me.ProgressBar.Minimum = 0
                For mIRecQty As Integer = 0 To mNumrecord - 1
                    Dim newRecord As DataRow = mdataset1.Tables("View_stcode").NewRow
                    newRecord.Item("Barcodeitem") = GridView.GetFocusedRowCellValue("Barcodeitem")
                    newRecord.Item("Stdes") = Me.GridView.GetFocusedRowCellValue("Stdes")
                    newRecord.Item("Usecount") = Me.GridView.GetFocusedRowCellValue("Usecount")
                    newRecord.Item("Pricetype") = Me.GridView.GetFocusedRowCellValue("Pricetype")
                    newRecord.Item("Quan") = Me.GridView.GetFocusedRowCellValue("Quan")
                    newRecord.Item("Price") = Me.GridView.GetFocusedRowCellValue("Price")
                    If newRecord.Item("Quan") > 0 Then
                        mdataset1.Tables("View_stcode").Rows.Add(newRecord)
                    End If
                    Me.ProgressBar.Value = mIRecQty
                Next
                Me.ProgressBar.Value = Me.ProgressBar.Maximum
                If mChkprintdata = "P" Then
                    If mdataset1.Tables("View_stcode").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' This branch never moves the grid focus, so the saved row is needed only
                        ' for the reassignment made after this check.
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Me.GridView.FocusedRowHandle = mI
                Dim mReportName As String = ""
                If Me.RadioButton4.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode128b.mrt"
                ElseIf Me.RadioButton5.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode39.mrt"
                ElseIf Me.RadioButton6.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode13.mrt"
                End If
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = CheckBoxShowprice.Checked
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mdataset1)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
            ' This branch repeats the all-rows path of RadioButton1. The three radio checks are
            ' separate If blocks, so each checked button builds and shows its own report in turn.
            If Me.RadioButton3.Checked = True Then
                mSqlSelect = "Select Stcode,Stdes,Usecount,Barcodeitem,PriceA As Price"
                mSqlSelect = mSqlSelect + " ,Minquan As Quan,Cuttype As Pricetype"
                mSqlSelect = mSqlSelect + " From View_stcode Where Stcode = 'Blank'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlSelect, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlSelect, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSqlSelect, myConn)
                End Select
                Dim mdataset1 As New DataSet()
                myAdapter.Fill(mdataset1, "View_stcode")

                Dim mI As Integer = 0
                Dim mNumrecord As Integer
                mI = GridView.FocusedRowHandle
                Me.ProgressBar.Maximum = GridView.RowCount
                Me.ProgressBar.Minimum = 0
                GridView.MoveFirst()
                For mIRec As Integer = 0 To GridView.RowCount - 1
                    mNumrecord = 0
                    mNumrecord = GridView.GetFocusedRowCellValue("Quan")
                    For mIRecQty As Integer = 0 To mNumrecord - 1
                        Dim newRecord As DataRow = mdataset1.Tables("View_stcode").NewRow
                        newRecord.Item("Barcodeitem") = GridView.GetFocusedRowCellValue("Barcodeitem")
                        newRecord.Item("Stdes") = Me.GridView.GetFocusedRowCellValue("Stdes")
                        newRecord.Item("Usecount") = Me.GridView.GetFocusedRowCellValue("Usecount")
                        newRecord.Item("Pricetype") = Me.GridView.GetFocusedRowCellValue("Pricetype")
                        newRecord.Item("Quan") = Me.GridView.GetFocusedRowCellValue("Quan")
                        newRecord.Item("Price") = Me.GridView.GetFocusedRowCellValue("Price")
                        If newRecord.Item("Quan") > 0 Then
                            mdataset1.Tables("View_stcode").Rows.Add(newRecord)
                        End If
                    Next
                    GridView.MoveNext()
                    Me.ProgressBar.Value = mIRec
                Next
                Me.ProgressBar.Value = Me.ProgressBar.Maximum
                If mChkprintdata = "P" Then
                    If mdataset1.Tables("View_stcode").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Me.GridView.FocusedRowHandle = mI
                Dim mReportName As String = ""
                If Me.RadioButton4.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode128b.mrt"
                ElseIf Me.RadioButton5.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode39.mrt"
                ElseIf Me.RadioButton6.Checked = True Then
                    mReportName = myReportPath & "\Rep_stbarcode13.mrt"
                End If
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = CheckBoxShowprice.Checked
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mdataset1)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
            ' This closes the connection on the normal path. Finally closes it again whatever the
            ' outcome.
            myConn.Close()
        Catch ex As Exception
            ' Any failure, from the connection, the fill, a cell value that cannot convert, or the
            ' report load, is reported with mErrorMsg as a prefix, and the method returns no error
            ' to its caller.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset here for every exit path, including the early Return and
            ' the Exit Sub paths.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the stock-code search dialog modally from the barcode cell's button. After it closes,
    ''' the call reads the form-level myFormParameterStrA.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpBarcode.ButtonClick
        Dim myfrm As New Frm_seekstcode
        ' When myFormSize is "ORG", the dialog is placed at the stored screen coordinates. When it
        ' is "FHD", the dialog is centred; any other value keeps the dialog's own start settings.
        If myFormSize = "ORG" Then
            myfrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myfrm.StartPosition = FormStartPosition.CenterScreen
        End If
        myfrm.ShowDialog(Me)
        myfrm.Dispose()
        ' A value that is empty or made only of spaces means nothing is loaded. Any other value,
        ' spaces included, is passed to ShowStcode.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowStcode(myFormParameterStrA)
        End If
    End Sub

End Class
