' Chooses the promotion code for a given day and writes it to LabelPromotioncode. A general,
' non-member promotion is looked up first and kept as the fallback. When the customer in
' LabelArcode is flagged as a member, the member's own promotion code replaces it, but only while
' that promotion and the membership both cover the day. All queries run one after another on the
' form's shared myConn, myCmd and mySqldr, and each reader is closed before the next command runs.
Imports System.Management
Imports System.Data.SqlClient
Imports System.Math
Imports Stimulsoft.Report
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository


Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mCurrday is the day used in every date-range test. It is passed through SeekDate and spliced
    ''' into the SQL text, while customer and promotion codes go in as parameters.
    ''' </summary>
    Private Sub SetPromotion(ByVal mCurrday As Date)
        Dim mstrSql As String
        Dim mExit As Boolean
        Dim mPromotioncode As String
        Dim mArmember As String
        Dim mPromotionexp As String
        Dim mMyChkRs As String
        Dim mParam As Object

        ' When the first character of DataStatus is N, nothing is queried and the label keeps its
        ' current value.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' Picks the provider objects for the configured database. Any value other than 0, 1 or 2
        ' leaves myConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQL 2000
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mstrSql = ""
        mExit = False
        mPromotioncode = ""
        mArmember = ""
        Try
            With myConn
                ' ConnectionString cannot be changed on an open connection, so an earlier open
                ' state is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' Matches non-member promotions that either never expire or cover mCurrday. Only the
            ' first row is used and there is no ORDER BY, so with several matches the choice rests
            ' on the database's row order.
            mstrSql = "Select * From Promotionhead Where (Promotionexp = 'N' Or " & SeekDate(mCurrday) & _
                " Between Probeginday And Proendday) And Proformember='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mstrSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows is tested after Read so that fields are read only when a row exists. mExit
            ' records whether a general fallback code was found.
            If mySqldr.HasRows = False Then
                LabelPromotioncode.Text = ""
                mPromotioncode = ""
                mExit = False
            Else
                LabelPromotioncode.Text = mySqldr("Promotioncode")
                mPromotioncode = mySqldr("Promotioncode")
                mArmember = mySqldr("Proformember")
                mExit = True
            End If
            ' A member-only row is never kept as the general code. If one is dropped here, mExit
            ' stays True, so later fallbacks then show an empty code.
            If mArmember = "Y" Then
                LabelPromotioncode.Text = ""
                mPromotioncode = ""
            End If
            ' The reader must be closed before myCmd runs again on the same connection.
            mySqldr.Close()

            ' The member path runs only for a flagged customer whose trimmed code is longer than
            ' two characters. Otherwise the general code stands.
            If Trim(LabelArcode.Text).Length > 2 And LabelArmember.Text = "Y" Then
                ' Preset to Y so that, if the member's code has no Promotionhead row, the
                ' date-range check below still runs.
                mPromotionexp = "Y"
                mstrSql = "Select * From Armember  Where Arcode = @Arcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstrSql
                    .Connection = myConn
                    .Parameters.Clear()
                    mParam = .CreateParameter()
                    mParam.ParameterName = "@Arcode"
                    mParam.Value = LabelArcode.Text
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                ' A customer without an Armember row falls back to the general code.
                If mySqldr.HasRows = False Then
                    LabelPromotioncode.Text = mPromotioncode
                Else
                    LabelPromotioncode.Text = mySqldr("Promotioncode")
                End If
                mySqldr.Close()

                ' Reads the expiry flag of the chosen promotion. If that code has no Promotionhead
                ' row, the label reverts to the general code.
                mstrSql = "Select * From Promotionhead Where Promotioncode = @Promotioncode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstrSql
                    .Connection = myConn
                    .Parameters.Clear()
                    mParam = .CreateParameter()
                    mParam.ParameterName = "@Promotioncode"
                    mParam.Value = LabelPromotioncode.Text
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    LabelPromotioncode.Text = mPromotioncode
                Else
                    LabelPromotioncode.Text = mySqldr("Promotioncode")
                    mPromotionexp = mySqldr("Promotionexp")
                End If
                mySqldr.Close()

                ' Preset to Y so that a promotion that does not expire skips the date check and
                ' goes straight to the membership check.
                mMyChkRs = "Y"
                If mPromotionexp = "Y" Then
                    mstrSql = "Select * From Promotionhead Where " & SeekDate(mCurrday) & _
                     " Between Probeginday And Proendday And Promotioncode = @Promotioncode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstrSql
                        .Connection = myConn
                        .Parameters.Clear()
                        mParam = .CreateParameter()
                        mParam.ParameterName = "@Promotioncode"
                        mParam.Value = LabelPromotioncode.Text
                        .Parameters.Add(mParam)
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    ' When the promotion is out of range, the label falls back to the general
                    ' code, or to empty when none was found. Example: general P1 found and member
                    ' code P2 not covering mCurrday, so the label shows P1 and the membership
                    ' check is skipped.
                    If mySqldr.HasRows = False Then
                        mMyChkRs = "N"
                        If mExit = False Then
                            LabelPromotioncode.Text = ""
                        Else
                            LabelPromotioncode.Text = mPromotioncode
                        End If
                    Else
                        LabelPromotioncode.Text = mySqldr("Promotioncode")
                        mMyChkRs = "Y"
                    End If
                    mySqldr.Close()
                End If
                ' The membership period must also cover mCurrday. If it does, the member's
                ' Promotioncode from Armember is shown; otherwise the same fallback as above
                ' applies.
                If mMyChkRs = "Y" Then
                    mstrSql = "Select * From Armember  Where " & SeekDate(mCurrday) & _
                         " Between Memberbeginday And Memberendday And Arcode = @Arcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstrSql
                        .Connection = myConn
                        .Parameters.Clear()
                        mParam = .CreateParameter()
                        mParam.ParameterName = "@Arcode"
                        mParam.Value = LabelArcode.Text
                        .Parameters.Add(mParam)
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = False Then
                        If mExit = False Then
                            LabelPromotioncode.Text = ""
                        Else
                            LabelPromotioncode.Text = mPromotioncode
                        End If
                    Else
                        LabelPromotioncode.Text = mySqldr("Promotioncode")
                    End If
                    mySqldr.Close()
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' A failure while opening or querying is reported with the mErrorMsg prefix, and the
            ' label keeps whatever value it had reached before the failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on success and failure alike. Closing an already closed connection has no
            ' effect, so following the earlier Close is harmless.
            myConn.Close()
        End Try
    End Sub

End Class
