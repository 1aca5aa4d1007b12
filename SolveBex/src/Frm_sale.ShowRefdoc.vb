' Fills the sale form from a pre-sale document chosen as its reference, using whichever of three
' database providers is configured. ShowRefdoc opens the shared connection and first warns if a
' sale already cites that document. It then copies the Presalehead row into the header controls
' and, for one sale type, derives the due date from the customer's credit days. Next it binds to
' the grid only those Presaledetail lines that pass a stock check, and finally runs the amount,
' promotion and tax routines. Every query reuses the shared command and reader fields and binds
' its single key through SetSeekParameter.
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form
#Region "Private Subs"

    Private Sub SetSeekParameter(ByVal Cmd As Object, ByVal Value As String)
        Dim mParameter As Object
        Cmd.Parameters.Clear()
        mParameter = Cmd.CreateParameter()
        mParameter.ParameterName = "@Seek"
        mParameter.Value = Value
        Cmd.Parameters.Add(mParameter)
    End Sub

    ''' <summary>
    ''' SeekDoc is the pre-sale document number to load; an empty value returns at once without
    ''' touching mChkLoop or the form.
    ''' </summary>
    Private Sub ShowRefdoc(ByVal SeekDoc As String)
        Dim ds, ds1 As DataSet
        Dim mCommand As String
        Dim mOleDbdr As OleDb.OleDbDataReader
        Dim mSqlbdr As SqlClient.SqlDataReader
        Dim mMySqlbdr As MySqlClient.MySqlDataReader
        Dim MArpricetype, MSaletype, MTaxtype, MArcode As String
        Dim MRow As DataRow
        Dim I, SV, J As Integer
        Dim mMark As String
        If SeekDoc.Length = 0 Then Exit Sub
        ' Stays False if the load fails, and becomes True again whenever the routine returns
        ' without an error.
        mChkLoop = False
        ' myDatabasetype selects the provider: 0 for OleDb, 1 for SQL Server, 2 for MySQL. Any
        ' other value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        ' OleDb SQL takes positional "?" markers, while the other providers take the named @Seek
        ' parameter.
        If myDatabasetype = 0 Then
            mMark = "?"
        Else
            mMark = "@Seek"
        End If

        mCommand = ""
        Try
            With myConn
                ' Closing first lets the shared connection be reopened with the current connection
                ' string even if an earlier call left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCommand = "Select * From Salehead Where Refdoc=" & mMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommand
                .Connection = myConn
                SetSeekParameter(myCmd, SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' A match in Salehead means a sale already cites this pre-sale document. Answering No
            ' leaves the form untouched but still sets mChkLoop True, since declining is not an
            ' error.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    mySqldr.Close()
                    myConn.Close()
                    mChkLoop = True
                    Exit Sub
                End If
            End If
            mySqldr.Close()
            MArpricetype = ""
            MSaletype = ""
            MTaxtype = ""
            mCommand = "Select * From Presalehead Where Docno=" & mMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommand
                .Connection = myConn
                SetSeekParameter(myCmd, SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' When no Presalehead row matches, the form keeps its current values and the routine
            ' falls through to close and set the flag.
            If mySqldr.HasRows = True Then
                TxtRefdoc.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")

                TxtTimes.Text = mySqldr.Item("Times")
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArtel.Text = mySqldr.Item("Artel")
                TxtArfax.Text = mySqldr.Item("Arfax")
                TxtArtaxid.Text = mySqldr.Item("Artaxid")
                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
                MArpricetype = mySqldr.Item("Arpricetype")
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                ' Saletype and Taxtype are stored one-based and turned into zero-based combo
                ' indexes held in String variables. For example, a stored Saletype of 2 becomes
                ' "1" and selects the second combo item.
                MSaletype = CInt(mySqldr.Item("Saletype")) - 1
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtSendday.DateTime = mySqldr.Item("Sendday")
                MTaxtype = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalpromotion.Value = mySqldr.Item("Totalpromotion")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtRefdeposit.Text = mySqldr.Item("Refdeposit")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
                TxtTotalremain.Value = mySqldr.Item("Totalremain")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")
                TxtComments.Text = mySqldr.Item("Comments")
                MArcode = mySqldr.Item("Arcode")
                mySqldr.Close()
                ' Tests the loaded sale type, which is applied to the combo only after this block.
                If CInt(MSaletype) = 1 Then
                    mCommand = "Select * From Arcode Where Arcode=" & mMark
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCommand
                        .Connection = myConn
                        SetSeekParameter(myCmd, MArcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                    Else
                        TxtDateline.DateTime = TxtDays.DateTime
                    End If
                    mySqldr.Close()
                End If
                ' The saved price type, sale type and tax type are applied to the combos only now,
                ' after the credit lookup has closed its reader.
                ComboArpricetype.Text = MArpricetype
                ComboSaletype.SelectedIndex = MSaletype
                ComboTaxtype.SelectedIndex = MTaxtype

                ' The same placeholder rule applies here. The adapter runs on the already-open
                ' connection, so Fill leaves it open for the final Close.
                mCommand = "Select * From Presaledetail Where Docno=" & mMark & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mCommand, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mCommand, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mCommand, myConn)
                End Select
                SetSeekParameter(myAdapter.SelectCommand, SeekDoc)
                ds = New DataSet
                ds1 = New DataSet

                ' ds keeps only the table schema once Clear removes its rows, while ds1 holds the
                ' rows to check. Lines are re-added to ds one by one, so only those passing the
                ' stock check reach the grid.
                myAdapter.Fill(ds, "Presaledetail")
                myAdapter.Fill(ds1, "Presaledetail")
                SV = ds1.Tables("Presaledetail").Rows.Count
                ds.Clear()
                If SV > 0 Then
                    J = 0
                    For I = 0 To SV - 1
                        J = J + 1
                        If J > SV Then Exit For
                        ' CheckQuanBeforRefdoc receives each line's stock code, stock quantity,
                        ' location and serial-number type. A False result drops that line and
                        ' zeros the header totals. For example, with three lines where the second
                        ' fails, the grid gets lines one and three and the totals start from zero.
                        If CheckQuanBeforRefdoc(ds1.Tables("Presaledetail").Rows(I).Item("Stcode"), ds1.Tables("Presaledetail").Rows(I).Item("Stquan"), ds1.Tables("Presaledetail").Rows(I).Item("Locationcode"), ds1.Tables("Presaledetail").Rows(I).Item("SNType")) = False Then
                            MessageBox.Show(ds1.Tables("Presaledetail").Rows(I).Item("Stcode") & " " & mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            TxtTotalamount.Value = 0.0
                            TxtTotalreducepercent.Value = 0.0
                            TxtTotalreducemoney.Value = 0.0
                            TxtTotalpromotion.Value = 0.0
                            TxtRefdeposit.Text = ""
                            TxtTotaldeposit.Value = 0.0
                            TxtTotalall.Value = 0.0
                            TxtTotaltrade.Value = 0.0
                            TxtTotaltax.Value = 0.0
                            TxtTotalremain.Value = 0.0
                            TxtTotalnovat.Value = 0.0
                        Else
                            MRow = ds.Tables("Presaledetail").NewRow
                            MRow("Item") = ds1.Tables("Presaledetail").Rows(I).Item("Item")
                            MRow("Stcode") = ds1.Tables("Presaledetail").Rows(I).Item("Stcode")
                            MRow("Stdes") = ds1.Tables("Presaledetail").Rows(I).Item("Stdes")
                            MRow("Stgroupcode") = ds1.Tables("Presaledetail").Rows(I).Item("Stgroupcode")
                            MRow("Stitem") = ds1.Tables("Presaledetail").Rows(I).Item("Stitem")
                            MRow("Usecount") = ds1.Tables("Presaledetail").Rows(I).Item("Usecount")
                            MRow("Stcut") = ds1.Tables("Presaledetail").Rows(I).Item("Stcut")
                            MRow("Locationcode") = ds1.Tables("Presaledetail").Rows(I).Item("Locationcode")
                            MRow("Cuttype") = ds1.Tables("Presaledetail").Rows(I).Item("Cuttype")
                            MRow("Costtype") = ds1.Tables("Presaledetail").Rows(I).Item("Costtype")
                            MRow("Stminus") = ds1.Tables("Presaledetail").Rows(I).Item("Stminus")
                            MRow("SNtype") = ds1.Tables("Presaledetail").Rows(I).Item("SNtype")
                            ' SNshow is filled from the same SNtype value as SNtype.
                            MRow("SNshow") = ds1.Tables("Presaledetail").Rows(I).Item("SNtype")
                            MRow("Quan") = ds1.Tables("Presaledetail").Rows(I).Item("Quan")
                            MRow("Stquan") = ds1.Tables("Presaledetail").Rows(I).Item("Stquan")
                            MRow("Price") = ds1.Tables("Presaledetail").Rows(I).Item("Price")
                            MRow("Sumprice") = ds1.Tables("Presaledetail").Rows(I).Item("Sumprice")
                            MRow("Cost") = ds1.Tables("Presaledetail").Rows(I).Item("Cost")
                            MRow("Sumcost") = ds1.Tables("Presaledetail").Rows(I).Item("Sumcost")
                            MRow("Reduceitempercent") = ds1.Tables("Presaledetail").Rows(I).Item("Reduceitempercent")
                            MRow("Reduceitemmoney") = ds1.Tables("Presaledetail").Rows(I).Item("Reduceitemmoney")
                            MRow("Amount") = ds1.Tables("Presaledetail").Rows(I).Item("Amount")
                            MRow("Freestatus") = ds1.Tables("Presaledetail").Rows(I).Item("Freestatus")
                            MRow("Freelink") = ds1.Tables("Presaledetail").Rows(I).Item("Freelink")
                            MRow("Saleacc") = ds1.Tables("Presaledetail").Rows(I).Item("Saleacc")
                            MRow("Vatcalc") = ds1.Tables("Presaledetail").Rows(I).Item("Vatcalc")
                            ds.Tables("Presaledetail").Rows.Add(MRow)
                        End If

                    Next
                End If
                ' The grid binds to the filtered table. The amount, promotion and tax routines
                ' then run in that order, using the grid lines and the promotion code loaded
                ' above.
                GridControl.DataSource = ds.Tables("Presaledetail")
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()

            End If
            ' Closes the reader that is still open when no Presalehead row matched; after a match
            ' it was already closed inside the block.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' Controls filled before the failure keep their new values, since nothing is rolled
            ' back here.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

#End Region

End Class
