' Looks up which promotion code applies to a sale on a given date, and builds the blank line grid
' for a presale document. It works on whichever of three database back ends myDatabasetype
' selects: 0 OleDb, 1 SQL Server client, 2 MySQL. Both methods reuse the form's shared connection,
' command, reader and adapter fields, replacing them with fresh provider objects and reopening
' myStrConn each time. SqlParam supplies the placeholder syntax each provider expects.
' SetPromotion writes its result only into TxtPromotioncode, reading TxtArcode and ComboArmember
' for member data, while SetTemp binds Presaledetail columns to GridControl and pads the grid with
' default rows.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb placeholders are positional, so type 0 gets a bare ? and binding follows the order
    ''' parameters are added. The other providers bind by name, so the @ name returned here must
    ''' match the one passed to AddWithValue. Each query below uses a single parameter, which keeps
    ''' the positional case unambiguous.
    ''' </summary>
    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Picks the promotion code for mCurrday. It starts with a general promotion; if a member
    ''' customer is entered, it then tries the member's own code, which must still be valid with the
    ''' membership covering the date. Each failed check falls back to the general code or to empty.
    ''' </summary>
    Private Sub SetPromotion(ByVal mCurrday As Date)
        ' Values of myDatabasetype other than 0, 1 or 2 leave the previous myConn and myCmd in
        ' place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mStr As String = ""
        Dim mPromo As Boolean = False
        Dim mPromocode As String = ""
        Dim mProformember As String = ""
        Dim mDocno As String
        Dim mPromoheadstop As String
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            'หา Promotion programทั้งหมดที่อนุญาตให้ทำได้
            'set promotioncode and check show promotion
            'เรียกเอา promotioncode ที่ มีผลต่อวันปัจจุบัน
            '           หา  promotionของทั้งarmemberและpromotion program 
            'เรียก promotion armemberตาม promotioncode ที่เตรียมไว้ถ้ามี และเอาทั้ง2 แบบมารวมกัน
            mStr = "Select * From Promotionhead Where (Promotionexp = 'N' Or " & _
                    SeekDate(mCurrday) & " Between Probeginday And Proendday) And Proformember='N' "
            ' Promotionhead rows with Promotionexp = 'N' match whatever their dates. Rows with
            ' another Promotionexp need today's date in range. All rows need Proformember = 'N'.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first returned row is read. The query has no ORDER BY, so when several
            ' general promotions match, the winner depends on the row order the database returns.
            mySqldr.Read()
            ' HasRows is checked after Read. An empty result leaves the code blank and mPromo
            ' False, which later makes the fallbacks write an empty code.
            If mySqldr.HasRows = False Then
                TxtPromotioncode.Text = ""
                mPromocode = ""
                mPromo = False
            Else
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                mPromocode = mySqldr.Item("Promotioncode")
                mProformember = mySqldr.Item("Proformember")
                mPromo = True
            End If
            ' A member promotion is never kept as the general code. If one is dropped here,
            ' mPromo stays True, so later fallbacks put back an empty mPromocode.
            If mProformember = "Y" Then
                TxtPromotioncode.Text = ""
                mPromocode = ""
            End If
            mySqldr.Close()
            ' The member path runs only when the customer code has more than two non-space
            ' characters and the member combo's text starts with Y; otherwise the general code
            ' from above stands.
            If Trim(TxtArcode.Text).Length > 2 And Mid(ComboArmember.Text, 1, 1) = "Y" Then
                ' Starts as Y so that, if the member's code is not found in Promotionhead below,
                ' the date-range check still runs against whatever code TxtPromotioncode then
                ' holds.
                mPromoheadstop = "Y"
                mStr = "Select * From Armember  Where Arcode = " & SqlParam("Arcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    ' myCmd is reused for every query, so parameters are cleared first; a leftover
                    ' parameter would also shift positional OleDb binding.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    ' With no Armember row for this customer, the general code is kept and the
                    ' next lookup runs with it.
                    TxtPromotioncode.Text = mPromocode
                Else
                    TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                End If
                mySqldr.Close()

                mStr = "Select * From Promotionhead Where Promotioncode = " & SqlParam("Promotioncode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    TxtPromotioncode.Text = mPromocode
                Else
                    TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                    ' Promotionexp decides whether the member promotion needs a date check. A
                    ' value of Y sends it through the range query below; any other value skips
                    ' that check and leaves mDocno at Y.
                    mPromoheadstop = mySqldr.Item("Promotionexp")
                End If
                mySqldr.Close()

                'ถ้าcodeของactmemberยังใช้ได้ นำไปให้โปรแกรมเลือก promotionด้วย ถ้าไม่ใช่ท้ายสุดแล้ว ให้ใส่มาแค่amber ไม่ต้องเลือก promotioncode
                mDocno = "Y"
                ' For example, if Promotionexp is Y and the range ends before mCurrday, the query
                ' returns nothing and mDocno becomes N. The general code is then restored and the
                ' membership lookup is skipped.
                If mPromoheadstop = "Y" Then
                    mStr = "Select * From Promotionhead Where " & SeekDate(mCurrday) & _
                    " Between Probeginday And Proendday And Promotioncode = " & _
                     SqlParam("Promotioncode") & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = False Then
                        mDocno = "N"

                        If mPromo = False Then
                            TxtPromotioncode.Text = ""
                        Else
                            TxtPromotioncode.Text = mPromocode
                        End If
                    Else
                        TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                        mDocno = "Y"
                    End If
                    mySqldr.Close()
                End If

                ' The membership itself must cover mCurrday. If it does, the code is taken from
                ' the Armember row again rather than from the promotion row checked above; if not,
                ' the general code or empty is used.
                If mDocno = "Y" Then
                    mStr = "Select * From Armember  Where " & SeekDate(mCurrday) & _
                " Between Memberbeginday And Memberendday And Arcode = " & _
                 SqlParam("Arcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = False Then
                        If mPromo = False Then
                            TxtPromotioncode.Text = ""
                        Else
                            TxtPromotioncode.Text = mPromocode
                        End If
                    Else
                        TxtPromotioncode.Text = mySqldr.Item("Promotioncode")

                    End If
                    mySqldr.Close()
                End If
            End If

            myConn.Close()
        Catch excep As Exception
            ' Any database error is shown to the user and swallowed, leaving TxtPromotioncode with
            ' whatever value it had reached.
            Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & excep.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the line grid to a fixed number of blank, numbered rows. Presaledetail is queried for
    ''' its column layout.
    ''' </summary>
    Private Sub SetTemp()
        Dim mDs As DataSet
        Dim index As Integer
        Dim mStr As String = ""
        ' mChkLoop is False while rows are being added and is set back to True in Finally, even
        ' after an error.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        ' Filtering on Docno BLANK returns the table's columns, plus rows only if a document with
        ' that number exists. The working rows come from the loop below.
        mStr = "Select * From Presaledetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select

            mDs = New DataSet
            myAdapter.Fill(mDs, "Presaledetail")
            GridControl.DataSource = mDs.Tables("Presaledetail")
            ' The row count depends on form size: 25 rows for FHD, 10 otherwise.
            Dim mN As Integer = 10
            If myFormSize = "FHD" Then
                mN = 25
            End If
            For index = 1 To mN
                ' AddNewRow focuses the new row, so each SetFocusedRowCellValue below writes into
                ' it. Item numbers the rows from 1 to mN.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), index)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                ' Flag columns start as Cuttype Y, Costtype 1, Stminus Y, SNtype N, Freestatus N
                ' with Freelink 0, and Vatcalc Y. Numeric columns start at 0.0 and text columns
                ' start empty.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Freestatus"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("Freelink"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
            Next
            ' Returns focus to the first row so entry starts at the top of the grid.
            GridView.MoveFirst()

            myConn.Close()
        Catch excep As Exception
            MessageBox.Show(mErrorMsg & excep.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

End Class
