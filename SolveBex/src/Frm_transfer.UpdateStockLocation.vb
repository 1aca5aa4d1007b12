' Moves per-location stock balances for the lines of one transfer document, inside the caller's
' transaction myTr. UpdateStockLocation loads the document's Transferdetail rows. For each row
' whose Cuttype is "Y", it reads the current Stocklocation quantity at the source and at the
' destination. It then writes the adjusted quantities back, with an update where a row exists or
' an insert where it does not. mChk sets the direction: "CUT" takes the quantity from the source
' and adds it to the destination, and any other value does the reverse. LocationParamMarker and
' AddLocationParam let the same SQL run on the three provider kinds selected by myDatabasetype,
' sharing the form's myConn, myCmd, myAdapter and mySqldr.
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

#Region "Stock Location"
    ''' <summary>
    ''' Every command here is bound to myConn and myTr, so myConn must be open and myTr must belong
    ''' to it. Calling once with "CUT" and once with another value for the same unchanged document
    ''' returns each balance to its prior value, because each step of one call is the inverse of the
    ''' other; a row first inserted by the earlier call remains, at zero.
    ''' </summary>
    Private Sub UpdateStockLocation(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)

        ' Stock location totals are skipped entirely when myCalcStockTotal is "N"; any other
        ' value, including empty, lets the update run.
        If myCalcStockTotal = "N" Then
            Exit Sub
        End If

        ' A document number that is empty or only spaces ends the call before any query runs.
        If Trim(mDocno).Length = 0 Then
            Exit Sub
        End If

        Dim dsBLST As DataSet
        Dim zQuan, zstQuan As Decimal
        Dim zSql As String

        zSql = ""

        ' Ordering by Item makes the rows, and so the stock updates, run in the document's line
        ' order.
        zSql = "Select * From Transferdetail  Where Docno=" & LocationParamMarker("Docno") & " Order By Item "

        ' 0 is OleDb, 1 SqlClient and 2 MySQL. The command is created on myTr so the read sees
        ' changes made earlier in the same transaction.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(zSql, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(zSql, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(zSql, myConn, myTr)
        End Select

        ' The document number is passed as a parameter, not spliced into the text, matching the
        ' marker placed in zSql.
        AddLocationParam(CType(myAdapter.SelectCommand, IDbCommand), "Docno", mDocno)

        dsBLST = New DataSet
        myAdapter.Fill(dsBLST, "Transferdetail")

        ' A document with no detail lines changes nothing.
        If dsBLST.Tables("Transferdetail").Rows.Count = 0 Then
            Exit Sub
        End If

        zstQuan = 0
        zQuan = 0
        Try
            Dim i As Integer = 0
            For i = 0 To dsBLST.Tables("Transferdetail").Rows.Count - 1
                ' Only lines whose Cuttype is "Y" move stock; other lines are skipped without any
                ' query.
                If dsBLST.Tables("Transferdetail").Rows(i)("Cuttype") = "Y" Then
                    Dim mHaveStock As Boolean = False
                    Dim mHaveStockDES As Boolean = False
                    ' First lookup reads this item's quantity at the source location, Locationsrc.
                    ' Parameters are added Stcode then Locationcode, the same order as the
                    ' markers, which matters for OleDb because its "?" markers bind by position.
                    zSql = "Select * From Stocklocation Where Stcode = " & LocationParamMarker("Stcode") & " And "
                    zSql = zSql & "Locationcode = " & LocationParamMarker("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = zSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                        AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationsrc"))
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    zQuan = 0
                    ' Read() moves to the first row, and HasRows guards the Item access. A missing
                    ' row leaves zQuan at 0 and mHaveStock False, which later chooses the insert
                    ' branch.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            zQuan = mySqldr.Item("Quan")
                            mHaveStock = True
                        End If
                    End If
                    ' The reader is closed before myCmd is reused, as a connection cannot run
                    ' another command while a reader on it is open. The parameters are cleared so
                    ' the next query starts with none.
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' Second lookup reads the same item at the destination location, Locationdes,
                    ' giving zstQuan and mHaveStockDES.
                    zSql = "Select * From Stocklocation Where Stcode = " & LocationParamMarker("Stcode") & " And "
                    zSql = zSql & "Locationcode = " & LocationParamMarker("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = zSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                        AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationdes"))
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    zstQuan = 0

                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            zstQuan = mySqldr.Item("Quan")
                            mHaveStockDES = True
                        End If
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' Source side. The new quantity is computed in code from the value just read
                    ' and written into the SQL text through NumberText; only the keys are
                    ' parameters.
                    If mHaveStock = True Then
                        zSql = "Update Stocklocation "

                        ' Example: the source holds 10 and Stquan is 3; "CUT" writes 7, and any
                        ' other mChk writes 13.
                        If mChk = "CUT" Then
                            zSql = zSql & "Set Quan = " & NumberText(zQuan - dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & " "
                        Else
                            zSql = zSql & "Set Quan = " & NumberText(zQuan + dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & " "
                        End If

                        zSql = zSql & "Where Stcode = " & LocationParamMarker("Stcode") & " And "
                        zSql = zSql & "Locationcode = " & LocationParamMarker("Locationcode") & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = zSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                            AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationsrc"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    Else
                        ' No source row exists, so zQuan is 0 here and the inserted quantity is
                        ' just minus or plus Stquan, for example -3 for a "CUT" of 3.
                        zSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                        zSql = zSql & " Values (" & LocationParamMarker("Stcode") & ","
                        zSql = zSql & "" & LocationParamMarker("Locationcode") & ","
                        If mChk = "CUT" Then
                            zSql = zSql & "" & NumberText(zQuan - dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & ")"
                        Else
                            zSql = zSql & "" & NumberText(zQuan + dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & ")"

                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = zSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                            AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationsrc"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If

                    ' Destination side, with signs opposite to the source side, so the item's
                    ' combined quantity across both locations stays the same.
                    If mHaveStockDES = True Then
                        zSql = "Update Stocklocation "

                        ' Example: the destination holds 5 and Stquan is 3; "CUT" writes 8, and
                        ' any other mChk writes 2.
                        If mChk = "CUT" Then
                            zSql = zSql & "Set Quan = " & NumberText(zstQuan + dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & " "
                        Else
                            zSql = zSql & "Set Quan = " & NumberText(zstQuan - dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & " "
                        End If

                        zSql = zSql & "Where Stcode = " & LocationParamMarker("Stcode") & " And "
                        zSql = zSql & "Locationcode = " & LocationParamMarker("Locationcode") & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = zSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                            AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationdes"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    Else
                        ' No destination row exists, so zstQuan is 0; a "CUT" of 3 inserts 3, and
                        ' the reverse inserts -3.
                        zSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                        zSql = zSql & " Values (" & LocationParamMarker("Stcode") & ","
                        zSql = zSql & "" & LocationParamMarker("Locationcode") & ","
                        If mChk = "CUT" Then
                            zSql = zSql & "" & NumberText(zstQuan + dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & ")"
                        Else
                            zSql = zSql & "" & NumberText(zstQuan - dsBLST.Tables("Transferdetail").Rows(i)("Stquan")) & ")"

                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = zSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            AddLocationParam(CType(myCmd, IDbCommand), "Stcode", dsBLST.Tables("Transferdetail").Rows(i)("Stcode"))
                            AddLocationParam(CType(myCmd, IDbCommand), "Locationcode", dsBLST.Tables("Transferdetail").Rows(i)("Locationdes"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If

                End If

            Next i

        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            Throw
        End Try

    End Sub

    Private Function LocationParamMarker(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Builds the parameter through the IDbCommand interface so one routine serves all three
    ''' providers. The name always gets an "@" prefix to match LocationParamMarker for the named
    ''' providers; for OleDb, only the order of calls matters.
    ''' </summary>
    Private Sub AddLocationParam(ByVal cmd As IDbCommand, ByVal mName As String, ByVal mValue As Object)
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = "@" & mName
        prm.Value = mValue
        cmd.Parameters.Add(prm)
    End Sub
#End Region


End Class
