' Chooses the promotion code placed in TxtPromotioncode for a sale on mCurrday. It first reads a
' default promotion from Promotionhead. For a member customer, it then tries that customer's
' Armember promotion, checks the code in Promotionhead, checks the date if the promotion expires,
' and checks the membership window. Any failed step falls back to the default code, or to blank.
' All queries share the form-level myConn, myCmd and mySqldr, so each reader is closed before the
' next command runs.
Imports MySql.Data
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub SetPromotion(ByVal mCurrday As Date)
        ' Provider objects are built fresh on each call. If no case matches, myConn and myCmd stay
        ' as they were.
        Select Case myDatabasetype
            Case DsType.Type_Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case DsType.Type_SQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case DsType.Type_MySQL
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand

        End Select


        Dim sql As String = ""
        Dim mValue As Boolean = False
        Dim mCode As String = ""
        Dim mMember As String = ""
        ' OLE DB for Access binds positional "?" markers, so one string serves as both the SQL
        ' placeholder and the parameter name. The other providers use the named @Code.
        Dim mParam As String = If(myDatabasetype = DsType.Type_Access, "?", "@Code")


        Try


            With myConn
                ' The connection string cannot be set on an open connection, so it is closed
                ' first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' A promotion with Promotionexp 'N' matches whatever its dates; every row must have
            ' Proformember 'N'.
            sql = "Select * From Promotionhead Where (Promotionexp = 'N' Or " + SeekDate(mCurrday) + " Between Probeginday And Proendday) And Proformember='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Only the first row is read, and the query has no ORDER BY. When several promotions
            ' qualify, whichever row the database returns first becomes the default.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                TxtPromotioncode.Text = ""
                mCode = ""
                ' mValue False records that there is no default code to fall back to later.
                mValue = False
            Else
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                mCode = mySqldr.Item("Promotioncode")
                mMember = mySqldr.Item("Proformember")
                mValue = True
            End If

            ' A member promotion is never offered to every customer.
            If mMember = "Y" Then
                TxtPromotioncode.Text = ""
                mCode = ""
            End If

            mySqldr.Close()

            ' Runs only for a trimmed customer code of three or more characters when the member
            ' combo text starts with "Y". For example, "AB" skips the whole member path.
            If Trim(TxtArcode.Text).Length > 2 And Mid(ComboArmember.Text, 1, 1) = "Y" Then
                ' Starts as "Y" so the date check below still runs when the code is not found in
                ' Promotionhead.
                Dim mExp As String = "Y"

                sql = "Select * From Armember  Where Arcode = " + mParam + " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    ' myCmd is reused, so earlier parameters are cleared before this command runs.
                    .Parameters.Clear()
                    .Parameters.AddWithValue(mParam, TxtArcode.Text)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    ' A customer missing from Armember keeps the default code.
                    TxtPromotioncode.Text = mCode
                Else
                    TxtPromotioncode.Text = mySqldr.Item("Promotioncode")

                End If
                mySqldr.Close()

                sql = "Select * From Promotionhead Where Promotioncode = " + mParam + " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Looks up whatever TxtPromotioncode now holds, either the member's code or
                    ' the default.
                    .Parameters.AddWithValue(mParam, TxtPromotioncode.Text)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    TxtPromotioncode.Text = mCode
                Else
                    TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                    mExp = mySqldr.Item("Promotionexp")

                End If
                mySqldr.Close()

                Dim mStopSelect As String = "Y"
                ' Only expiring promotions need the date test. Non-expiring ones go straight to
                ' the membership check with mStopSelect "Y".
                If mExp = "Y" Then
                    sql = "Select * From Promotionhead Where " + SeekDate(mCurrday) + " Between Probeginday And Proendday And Promotioncode = " + mParam + " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(mParam, TxtPromotioncode.Text)
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()

                    ' Example: member code "P5" is out of range on mCurrday. The text reverts to
                    ' the default, such as "P1", or to blank, and the membership check is skipped.
                    If mySqldr.HasRows = False Then
                        mStopSelect = "N"
                        If mValue = False Then
                            TxtPromotioncode.Text = ""
                        Else
                            TxtPromotioncode.Text = mCode
                        End If

                    Else
                        TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                        mStopSelect = "Y"

                    End If

                    mySqldr.Close()
                End If

                If mStopSelect = "Y" Then

                    ' The membership itself must be current on mCurrday.
                    sql = "Select * From Armember  Where " + SeekDate(mCurrday) + " Between Memberbeginday And Memberendday And Arcode = " + mParam + " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(mParam, TxtArcode.Text)
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = False Then
                        If mValue = False Then
                            TxtPromotioncode.Text = ""
                        Else
                            TxtPromotioncode.Text = mCode
                        End If

                    Else
                        ' A current membership sets the code to the Armember row's promotion.
                        TxtPromotioncode.Text = mySqldr.Item("Promotioncode")

                    End If
                    mySqldr.Close()
                End If

            End If

            myConn.Close()


        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Finally still runs after Exit Sub, so the connection is closed on errors too.
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()

        End Try

    End Sub


End Class
