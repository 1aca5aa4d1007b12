' Looks up a customer from a phone number typed at the point of sale and copies that customer's
' details onto the current sale document's header row. When nothing matches, it falls back to a
' cash customer. SeekArphone maps the phone to a customer code through the Arphone table, reads
' the customer from Arcode into the on-screen labels, and gathers up to two phone and two fax
' numbers. It then rewrites the Salehead row for LabelDocno inside a transaction, with SqlQuote
' escaping every value spliced into the SQL strings. The person-code button checks the connection
' status and the POS_personcode switch before handing the trimmed input to ShowPersoncode.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Management
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling each apostrophe, so O'Neil
    ''' becomes O''Neil. For database type 2, the MySQL provider, backslashes are doubled too, so
    ''' a\b becomes a\\b, because MySQL treats backslash as an escape character inside string
    ''' literals.
    ''' </summary>
    Private Function SqlQuote(ByVal mValue As String) As String
        Dim mResult As String = Replace(mValue, "'", "''")
        If myDatabasetype = 2 Then mResult = Replace(mResult, "\", "\\")
        Return mResult
    End Function

    ''' <summary>
    ''' An empty phone number skips both lookups and resets the labels to the cash customer.
    ''' Whatever the outcome, the Finally block closes the connection, clears the input box and puts
    ''' focus back on it.
    ''' </summary>
    Private Sub SeekArphone(ByVal mFindArphone As String)
        ' A status text starting with N means there is no database connection, so nothing is read
        ' or written.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        mFoundArcode = False
        Dim mSql As String = ""

        ' Picks the provider that matches myDatabasetype: 0 is OLE DB, 1 is SQL Server and 2 is
        ' MySQL. Both objects are shared fields, reused by every later query and by the update in
        ' this method.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try
            Dim mArcode As String = ""
            Dim mArname As String = ""
            Dim mArtitle As String = ""
            Dim mAraddr1 As String = ""
            Dim mAraddr2 As String = ""
            Dim mAremail As String = ""
            Dim mArtentaxid As String = ""
            Dim mArmember As String = "N"
            Dim mArcreditmoney As Decimal = 0
            Dim mArbranchcode As String = ""
            Dim mArtel As String = ""
            Dim mArfax As String = ""
            Dim mArcreditday As Date = TxtDays.DateTime

            If mFindArphone.Length > 0 Then
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = mystrConn
                    .Open()
                End With

                mSql = "Select * From Arphone Where Arphoneno = '" & SqlQuote(mFindArphone) & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Only the first matching phone row is used. When none matches, mArcode1 stays
                ' empty and the next query searches Arcode for an empty code.
                mySqldr.Read()
                Dim mArcode1 As String = ""
                If mySqldr.HasRows = True Then
                    mArcode1 = Trim(mySqldr.Item("Arcode"))
                End If

                mySqldr.Close()


                mSql = "Select * From Arcode  Where Arcode = '" & SqlQuote(mArcode1) & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()


                If mySqldr.HasRows = True Then
                    LabelArcode.Text = Trim(mySqldr.Item("Arcode"))
                    LabelArname.Text = Trim(mySqldr.Item("Arname"))
                    LabelArpricetype.Text = Trim(mySqldr.Item("Arpricetype"))
                    LabelArmember.Text = mySqldr.Item("Armember")

                    mArcode = mySqldr.Item("Arcode")
                    mArtitle = mySqldr.Item("Artitle")
                    mArname = mySqldr.Item("Arname")
                    mAraddr1 = mySqldr.Item("Araddr1")
                    mAraddr2 = mySqldr.Item("Araddr2")
                    mAremail = mySqldr.Item("Aremail")
                    mArmember = mySqldr.Item("Armember")
                    mArcreditmoney = mySqldr.Item("Arcreditmoney")
                    mArtentaxid = mySqldr.Item("Artaxid")
                    mArbranchcode = mySqldr.Item("Arbranchcode")

                    If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                        mArcreditday = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                    End If
                Else
                    ' No customer was found, so the header becomes a cash sale with code -,
                    ' non-member status and the default price type. The local fields keep their
                    ' empty defaults, so the Salehead update below blanks the customer columns.
                    If myLanguage = "TH" Then
                        LabelArname.Text = "สด"
                    Else
                        LabelArname.Text = "Cash"
                    End If
                    LabelArcode.Text = "-"
                    LabelArmember.Text = "N"
                    LabelArpricetype.Text = myPricetype

                End If
                mySqldr.Close()
            Else
                If myLanguage = "TH" Then
                    LabelArname.Text = "สด"
                Else
                    LabelArname.Text = "Cash"
                End If
                LabelArcode.Text = "-"
                LabelArmember.Text = "N"
                LabelArpricetype.Text = myPricetype
            End If

            ' Without a document number there is no Salehead row to update. Exiting here still
            ' runs the Finally block.
            If Trim(LabelDocno.Text).Length = 0 Then Exit Sub
            If LabelArcode.Text <> "-" Then
                mSql = "Select * From Arphone Where Arcode='" & SqlQuote(mArcode) & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                Dim mArphoneno As String = ""
                Dim mArphoneno4 As String = ""
                Dim mHr_no As Integer = 0
                Dim mHr_no4 As Integer = 0
                ' Rows of phone type 4 go into the fax list and all other types into the telephone
                ' list. Each counter admits only its first two rows. Every entry gets a leading
                ' comma, plus -extension when an extension is present.
                While mySqldr.Read = True
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        mHr_no += 1
                        If mHr_no < 3 Then
                            mArphoneno = mArphoneno & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                mArphoneno = mArphoneno & ("-" & mySqldr.Item("Arphoneext"))
                            End If
                        End If
                    End If

                    If mySqldr.Item("Arphonetype") = "4" Then
                        mHr_no4 += 1
                        If mHr_no4 < 3 Then
                            mArphoneno4 = mArphoneno4 & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                mArphoneno4 = mArphoneno4 & ("-" & mySqldr.Item("Arphoneext"))
                            End If
                        End If
                    End If
                End While

                mySqldr.Close()

                ' Mid from position 2 drops the leading comma, so ,021234567-12,0811111111 becomes
                ' 021234567-12,0811111111.
                If mArphoneno.Length > 0 Then
                    mArtel = Mid(mArphoneno, 2, mArphoneno.Length)
                End If

                If mArphoneno4.Length > 0 Then
                    mArfax = Mid(mArphoneno4, 2, mArphoneno4.Length)
                End If
            End If
            If mySqldr IsNot Nothing Then mySqldr.Close()
            ' The connection is open only if the phone lookups ran, so the empty-phone path opens
            ' it here.
            If myConn.State <> ConnectionState.Open Then
                myConn.ConnectionString = mystrConn
                myConn.Open()
            End If
            ' The update runs in a read-committed transaction that is committed straight after it.
            ' Arpricetype stores only the first character of the price-type label.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Update Salehead  Set "
            mSql = mSql & "Arcode='" & SqlQuote(mArcode) & "',"
            mSql = mSql & "Artitle='" & SqlQuote(mArtitle) & "',"
            mSql = mSql & "Arname='" & SqlQuote(mArname) & "',"
            mSql = mSql & "Araddr1='" & SqlQuote(mAraddr1) & "',"
            mSql = mSql & "Araddr2='" & SqlQuote(mAraddr2) & "',"
            mSql = mSql & "Aremail='" & SqlQuote(mAremail) & "',"
            mSql = mSql & "Artel='" & SqlQuote(mArtel) & "',"
            mSql = mSql & "Arfax='" & SqlQuote(mArfax) & "',"
            mSql = mSql & "Arpricetype='" & SqlQuote(Mid(LabelArpricetype.Text, 1, 1)) & "',"
            mSql = mSql & "Armember='" & SqlQuote(mArmember) & "',"
            mSql = mSql & "Artaxid='" & SqlQuote(mArtentaxid) & "',"
            mSql = mSql & "Arbranchcode='" & SqlQuote(mArbranchcode) & "',"
            mSql = mSql & "Promotioncode='" & SqlQuote(LabelPromotioncode.Text) & "' "
            mSql = mSql & "Where Docno='" & SqlQuote(LabelDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            If mySqldr IsNot Nothing Then mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback sits in its own Try because the transaction may be missing or already
            ' committed, and any failure there is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try
    End Sub

    Private Sub BtnPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPersoncode.Click
        SeekPersoncode()
    End Sub

    Private Sub SeekPersoncode()
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' When POS_personcode is N, the person-code lookup is switched off and the button does
        ' nothing.
        If POS_personcode = "N" Then Exit Sub

        ' The input box text is passed trimmed, together with the mode Add.
        ShowPersoncode(Trim(TxtInputdata.Text), "Add")
    End Sub
End Class
