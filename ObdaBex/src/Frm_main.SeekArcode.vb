' Looks up a customer by code or name, shows the result on the sale form, and writes the
' customer's details into the open sale header. It also shows the customer's member points.
' SeekArcode and ChkPoint each build a new connection and command of the kind chosen by
' myDatabasetype. They share the form-level myConn, myCmd, mySqldr and myTr, so each call replaces
' whatever the previous call left there. AddSqlParam works on the current myCmd, so it must be
' called after Parameters.Clear and in the same order as the placeholders it returns.
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient.MySqlConnection
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraGrid

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Function AddSqlParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' A non-blank mSeekcode is matched exactly against Arcode. Otherwise the typed input is
    ''' matched either as an exact code or as part of a name.
    ''' </summary>
    Private Sub SeekArcode(ByVal mSeekcode As String)
        ' A status label starting with "N" stops the lookup with mConnectMsg before any connection
        ' object is created.
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.TxtInputdata.Focus()
            Exit Sub
        End If
        ' Reset first, so the flag is True only when a row is actually read below.
        Me.mFoundArcode = False
        Dim mSqlstr As String = ""
        Dim mInputdata As String = Trim(Me.TxtInputdata.Text)
        ' A value other than 0, 1 or 2 leaves the previous connection and command objects in
        ' place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            Dim mArcode As String = ""
            Dim mArtitle As String = ""
            Dim mArname As String = ""

            Dim mAraddr1 As String = ""
            Dim mAraddr2 As String = ""
            Dim mAremail As String = ""
            Dim mArtel As String = ""
            Dim mArfax As String = ""
            Dim mArmember As String = "N"
            Dim mArcreditmoney As Decimal = 0

            Dim mArtaxid As String = ""
            Dim mArbranchcode As String = ""
            Dim mDocdate As Date = Me.TxtDays.DateTime

            ' Blank input becomes the literal "BLANK", so the query still runs. It normally finds
            ' nothing and falls to the cash defaults.
            If Trim(Me.TxtInputdata.Text).Length = 0 Then mInputdata = "BLANK"
            If mInputdata.Length > 0 Then
                With myConn
                    ' An open connection is closed before ConnectionString is reassigned.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myCmd.Parameters.Clear()
                If Trim(mSeekcode).Length > 0 Then
                    mSqlstr = "Select * From Arcode  Where Arcode = " & AddSqlParam("Arcode", mSeekcode) & " "
                Else
                    ' The name test wraps the input in "%", so "som" matches any Arname containing
                    ' "som". Only the first row returned is used.
                    mSqlstr = "Select * From Arcode  Where Arcode = " & AddSqlParam("Arcode", mInputdata) & " Or Arname Like " & AddSqlParam("Arname", "%" & mInputdata & "%") & " "
                End If

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the first row, and HasRows then tells whether anything matched.
                mySqldr.Read()

                If mySqldr.HasRows = True Then
                    Me.mFoundArcode = True
                    Me.LabelArcode.Text = Trim(CStr(mySqldr.Item("Arcode")))
                    Me.LabelArname.Text = Trim(CStr(mySqldr.Item("Arname")))
                    Me.LabelArpricetype.Text = Trim(CStr(mySqldr.Item("Arpricetype")))
                    Me.LabelArmember.Text = CStr(mySqldr.Item("Armember"))


                    ' These implicit String conversions throw on a DBNull column, which sends
                    ' control to the Catch block.
                    mArcode = mySqldr.Item("Arcode")
                    mArtitle = mySqldr.Item("Artitle")
                    mArname = mySqldr.Item("Arname")

                    mAraddr1 = mySqldr.Item("Araddr1")
                    mAraddr2 = mySqldr.Item("Araddr2")
                    mAremail = mySqldr.Item("Aremail")
                    mArmember = mySqldr.Item("Armember")

                    mArcreditmoney = mySqldr.Item("Arcreditmoney")

                    mArtaxid = mySqldr.Item("Artaxid")
                    mArbranchcode = mySqldr.Item("Arbranchcode")

                    ' For sale type "2", the date moves forward by the customer's credit days. For
                    ' example, 30 days after the 1st gives the 31st.
                    If Mid(Me.LabelSaletype.Text, 1, 1) = "2" Then
                        mDocdate = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), Me.TxtDays.DateTime)
                    End If
                Else
                    ' No match means a cash sale. Code "-" marks it, and the price type falls back
                    ' to myPricetype.
                    If myLanguage = "TH" Then
                        Me.LabelArname.Text = "สด"
                    Else
                        Me.LabelArname.Text = "Cash"
                    End If
                    Me.LabelArcode.Text = "-"
                    Me.LabelArmember.Text = "N"
                    Me.LabelArpricetype.Text = myPricetype
                End If
                mySqldr.Close()
            Else
                If myLanguage = "TH" Then
                    Me.LabelArname.Text = "สด"
                Else
                    Me.LabelArname.Text = "Cash"
                End If
                Me.LabelArcode.Text = "-"
                Me.LabelArmember.Text = "N"
                Me.LabelArpricetype.Text = myPricetype
            End If

            ' Without a document number there is no header to update. Finally still closes the
            ' connection and clears the input.
            If Trim(Me.LabelDocno.Text).Length = 0 Then Exit Sub
            ' Cash customers skip the phone lookup, leaving mArtel and mArfax empty.
            If Me.LabelArcode.Text <> "-" Then
                myCmd.Parameters.Clear()
                mSqlstr = "Select * From Arphone Where Arcode=" & AddSqlParam("Arcode", mArcode)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                Dim mArphoneno As String = ""
                Dim mArphoneno1 As String = ""
                Dim mCount As Integer = 0
                Dim mCount1 As Integer = 0

                ' Rows of type "4" go to fax and all others to telephone. At most two of each are
                ' kept, each prefixed with a comma, with any extension appended after "-". For
                ' example, 021 with extension 5 and then 022 gives ",021-5,022".
                Do While mySqldr.Read
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        mCount = mCount + 1
                        If mCount < 3 Then
                            mArphoneno1 = mArphoneno1 & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then mArphoneno1 = mArphoneno1 & "-" & mySqldr.Item("Arphoneext")
                        End If
                    End If
                    If mySqldr.Item("Arphonetype") = "4" Then
                        mCount1 = mCount1 + 1
                        If mCount1 < 3 Then
                            mArphoneno = mArphoneno & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then mArphoneno = mArphoneno & "-" & mySqldr.Item("Arphoneext")
                        End If
                    End If
                Loop
                mySqldr.Close()
                ' Starting at position 2 drops the leading comma, so the value becomes
                ' "021-5,022".
                If mArphoneno1.Length > 0 Then mArtel = Mid(mArphoneno1, 2, mArphoneno1.Length)
                If mArphoneno.Length > 0 Then mArfax = Mid(mArphoneno, 2, mArphoneno.Length)

            End If
            mySqldr.Close()


            ' The update runs in a transaction on the same open connection, and the command below
            ' must be given myTr.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            ' For a cash sale the customer fields are written as empty strings and Armember as
            ' "N". This overwrites any customer stored earlier on this document.
            myCmd.Parameters.Clear()
            mSqlstr = "Update Salehead  Set "
            mSqlstr = mSqlstr & "Arcode=" & AddSqlParam("Arcode", mArcode) & ","
            mSqlstr = mSqlstr & "Artitle=" & AddSqlParam("Artitle", mArtitle) & ","
            mSqlstr = mSqlstr & "Arname=" & AddSqlParam("Arname", mArname) & ","

            mSqlstr = mSqlstr & "Araddr1=" & AddSqlParam("Araddr1", mAraddr1) & ","
            mSqlstr = mSqlstr & "Araddr2=" & AddSqlParam("Araddr2", mAraddr2) & ","
            mSqlstr = mSqlstr & "Aremail=" & AddSqlParam("Aremail", mAremail) & ","

            mSqlstr = mSqlstr & "Artel=" & AddSqlParam("Artel", mArtel) & ","
            mSqlstr = mSqlstr & "Arfax=" & AddSqlParam("Arfax", mArfax) & ","
            ' Only the first character of the price type label is stored.
            mSqlstr = mSqlstr & "Arpricetype=" & AddSqlParam("Arpricetype", Mid(Me.LabelArpricetype.Text, 1, 1)) & ","
            mSqlstr = mSqlstr & "Armember=" & AddSqlParam("Armember", mArmember) & ","

            mSqlstr = mSqlstr & "Artaxid=" & AddSqlParam("Artaxid", mArtaxid) & ","
            mSqlstr = mSqlstr & "Arbranchcode=" & AddSqlParam("Arbranchcode", mArbranchcode) & ","

            mSqlstr = mSqlstr & "Promotioncode=" & AddSqlParam("Promotioncode", Me.LabelPromotioncode.Text) & " "

            ' Docno is added last, matching its last position in the text. This matters for the
            ' positional "?" form.
            mSqlstr = mSqlstr & "Where Docno=" & AddSqlParam("Docno", Me.LabelDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            myTr.Commit()

            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' myTr may be Nothing or left from an earlier call if the failure happened before
            ' BeginTransaction, so any rollback error is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path, including the early exit, so the input box is always cleared and
            ' refocused.
            myConn.Close()

            Me.TxtInputdata.Text = ""
            Me.TxtInputdata.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the current member score for the customer in LabelArcode, as set by SeekArcode. A cash
    ''' code "-" or a blank code just clears the label.
    ''' </summary>
    Private Sub ChkPoint()
        If Me.LabelArcode.Text = "-" Or Trim(Me.LabelArcode.Text).Length = 0 Then
            Me.LabelPoint.Text = ""
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mDocdate As Date = Now.Date
            myCmd.Parameters.Clear()
            ' The text returned by SeekDate for today is placed directly in the SQL and tested
            ' against the membership start and end dates. Only memberships with Keepscore 'Y'
            ' count.
            mSqlstr = "Select * From Armember Where Arcode=" & AddSqlParam("Arcode", Me.LabelArcode.Text) & " And "
            mSqlstr = mSqlstr & SeekDate(mDocdate) & " Between Memberbeginday And  Memberendday "
            mSqlstr = mSqlstr & " And Keepscore = 'Y' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()


            Dim mMemberscore As Decimal = 0
            Me.LabelPoint.Text = ""
            ' Only a positive score is shown, with thousands separators. For example, 12345 gives
            ' "12,345", and a score of zero leaves the label blank.
            If mySqldr.HasRows = True Then
                mMemberscore = mySqldr.Item("Memberscore")
                If mMemberscore > 0 Then
                    Me.LabelPoint.Text = Format(mMemberscore, "#,###,###,###")
                End If
            End If

            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On failure the label stays blank because it was cleared before the read.
            myConn.Close()
        End Try

    End Sub
End Class
