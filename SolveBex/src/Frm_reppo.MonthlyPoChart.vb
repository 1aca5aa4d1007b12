' Summarises purchase-order totals in Pohead for the current branch over one year. StatisticalData
' fills four total boxes, and GenChartMonthlypo puts one point per month on ChartTotalpo. Both
' methods build a connection and command for the provider chosen by myDatabasetype, turn the typed
' year into a date range, and run SUM queries whose branch filter comes from AddBranchNoParameter.
' The form-level myConn, myCmd and mySqldr are reused across queries, so each reader is closed
' before the next ExecuteReader. Errors go to a message box, and Finally restores the cursor and
' closes the connection.
Imports System.Globalization
Imports System.Resources
Imports DevExpress
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reppo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the branch filter to myCmd and returns the placeholder text to splice into the SQL. It
    ''' must run after myCmd is created for the current provider and before ExecuteReader. It clears
    ''' the existing parameters first, so each query carries exactly one parameter even though the
    ''' same command object is reused for every query.
    ''' </summary>
    Private Function AddBranchNoParameter() As String
        Dim myParamCmd As IDbCommand = CType(myCmd, IDbCommand)
        myParamCmd.Parameters.Clear()
        Dim myParam As IDbDataParameter = myParamCmd.CreateParameter()
        myParam.ParameterName = "@BranchNo"
        ' Concatenating with "" makes the parameter value a String whatever type myBranchNo holds.
        myParam.Value = myBranchNo & ""
        myParamCmd.Parameters.Add(myParam)
        ' OleDb matches parameters by position and needs "?". The SqlClient and MySql providers
        ' match the name "@BranchNo".
        If myDatabasetype = 0 Then Return "?"
        Return "@BranchNo"
    End Function

    Private Sub StatisticalData()
        ' An empty year box stops here with a warning, before any connection is created.
        If Trim(TxtPoyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Any myDatabasetype other than 0, 1 or 2 leaves the previous myConn and myCmd objects in
        ' place.
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MsSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strSelect As String = ""
        Dim i As Integer = 0
        Dim myGrandtotal As Decimal
        Dim myCashbuys As Decimal
        Dim myCreditbuys As Decimal
        Dim myOtherbuys As Decimal
        Dim myBdate1, myBdate2 As Date
        Dim myPoYear1, myPoYear2 As Integer
        Dim myFinaldate As Integer
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' Closing an already open connection lets the connection string be replaced
                ' safely.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myPoYear1 = CInt(TxtPoyear.Text)
            myPoYear2 = CInt(TxtPoyear.Text)
            ' Years above 2500 are shifted down by 543, so 2567 becomes 2024 and 2024 stays 2024.
            ' A non-numeric entry makes CInt throw, and the Catch block reports it.
            If myPoYear1 > 2500 Then
                myPoYear1 = myPoYear1 - 543
            End If

            If myPoYear2 > 2500 Then
                myPoYear2 = myPoYear2 - 543
            End If

            ' The range runs from 1 January to 31 December of the year. For 2567 it is 01/01/2024
            ' to 31/12/2024. The invariant culture keeps ParseExact independent of the machine's
            ' date settings.
            myBdate1 = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & myPoYear1.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            myFinaldate = Date.DaysInMonth(myPoYear2, 12)
            myBdate2 = DateTime.ParseExact(myFinaldate.ToString & "/" & 12.ToString("00") & "/" & myPoYear2.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            myGrandtotal = 0 : myCashbuys = 0 : myCreditbuys = 0 : myOtherbuys = 0

            strSelect = "Select Sum(Totalall) As Grandtotal From Pohead "
            ' SeekDate formats the date literal for the active provider, and Between includes both
            ' end dates.
            strSelect = strSelect & " Where Days Between " & SeekDate(myBdate1.Date) & " And " & SeekDate(myBdate2.Date) & " "
            strSelect = strSelect & " And BranchNo=" & AddBranchNoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSelect
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' SUM over no matching rows still returns one row holding NULL, so the DBNull
                ' branch is what leaves the total at zero.
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                        myGrandtotal = mySqldr.Item("Grandtotal")
                    Else
                        myGrandtotal = 0
                    End If
                End If
            End With
            ' The reader must be closed before the shared command runs again on the same
            ' connection.
            mySqldr.Close()

            strSelect = "Select Sum(Totalall) As Cashbuys From Pohead "
            ' The same range is narrowed to Buytype '1' for the cash figure. The next two queries
            ' use '2', and then '3' or '4' together.
            strSelect = strSelect & " Where Days Between " & SeekDate(myBdate1.Date) & " And " & SeekDate(myBdate2.Date) & " And Buytype = '1' "
            strSelect = strSelect & " And BranchNo=" & AddBranchNoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSelect
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Cashbuys")) Then
                        myCashbuys = mySqldr.Item("Cashbuys")
                    Else
                        myCashbuys = 0
                    End If
                End If
            End With
            mySqldr.Close()

            strSelect = "Select Sum(Totalall) As Creditbuys From Pohead "
            strSelect = strSelect & " Where Days Between " & SeekDate(myBdate1.Date) & " And " & SeekDate(myBdate2.Date) & " And Buytype = '2' "
            strSelect = strSelect & " And BranchNo=" & AddBranchNoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSelect
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Creditbuys")) Then
                        myCreditbuys = mySqldr.Item("Creditbuys")
                    Else
                        myCreditbuys = 0
                    End If
                End If
            End With
            mySqldr.Close()

            strSelect = "Select Sum(Totalall) As Otherbuys From Pohead "
            strSelect = strSelect & " Where Days Between " & SeekDate(myBdate1.Date) & " And " & SeekDate(myBdate2.Date) & " And ( Buytype = '3' or Buytype = '4' ) "
            strSelect = strSelect & " And BranchNo=" & AddBranchNoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSelect
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Otherbuys")) Then
                        myOtherbuys = mySqldr.Item("Otherbuys")
                    Else
                        myOtherbuys = 0
                    End If
                End If
            End With
            mySqldr.Close()

            ' "N2" gives two decimals with group separators in the current culture, so 1234.5
            ' shows as 1,234.50 under an English culture.
            TxtGrandtotal.Text = myGrandtotal.ToString("N2")
            TxtCashbuy.Text = myCashbuys.ToString("N2")
            TxtCreditbuy.Text = myCreditbuys.ToString("N2")
            TxtOtherbuy.Text = myOtherbuys.ToString("N2")

            myConn.Close()
        Catch ex As Exception
            ' Any failure leaves the text boxes as they were, because they are only written after
            ' all four queries succeed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub GenChartMonthlypo()
        ' Unlike StatisticalData, an empty year returns silently, so the chart simply keeps its
        ' old points.
        If Trim(TxtPoyear.Text).Length = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MsSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strSelect As String = ""
        Dim i As Integer = 0
        Dim myBdate1, myBdate2 As Date
        Dim myPoYear1, myPoYear2 As Integer
        Dim myGrandtotal As Decimal
        Dim myFinaldate As Integer
        Dim mysAr As String()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myPoYear1 = CInt(TxtPoyear.Text)
            myPoYear2 = CInt(TxtPoyear.Text)
            If myPoYear1 > 2500 Then
                myPoYear1 = myPoYear1 - 543
            End If

            If myPoYear2 > 2500 Then
                myPoYear2 = myPoYear2 - 543
            End If

            ' Each pass covers one month, and index i selects both the series and the label.
            ' ChartTotalpo therefore needs at least twelve series.
            For i = 0 To 11
                myBdate1 = DateTime.ParseExact("01/" & (i + 1).ToString("00") & "/" & myPoYear1.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                ' DaysInMonth already returns 29 for February in a leap year. For example, 2567
                ' becomes 2024 and gives 01/02/2024 to 29/02/2024.
                myFinaldate = Date.DaysInMonth(myPoYear2, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(myPoYear2) Then myFinaldate = 29 'if year is leap detect febuary set 29
                myBdate2 = DateTime.ParseExact(myFinaldate.ToString & "/" & (i + 1).ToString("00") & "/" & myPoYear2.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                myGrandtotal = 0
                strSelect = "Select Sum(Totalall) As Grandtotal From Pohead "
                strSelect = strSelect & " Where Days Between " & SeekDate(myBdate1.Date) & " And " & SeekDate(myBdate2.Date) & " "
                ' Each call clears and re-adds the parameter, so reusing myCmd inside the loop
                ' never stacks duplicate parameters.
                strSelect = strSelect & " And BranchNo=" & AddBranchNoParameter() & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSelect
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                            myGrandtotal = mySqldr.Item("Grandtotal")
                        Else
                            myGrandtotal = 0
                        End If
                    End If
                End With
                mySqldr.Close()

                If myLanguage = "TH" Then
                    ' Twelve short month labels are chosen by myLanguage: Thai when it is "TH",
                    ' English otherwise.
                    mysAr = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    mysAr = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Clearing first makes a rerun replace the month's point instead of adding a
                ' second one.
                ChartTotalpo.Series(i).Points.Clear()
                ChartTotalpo.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTotalpo.Series(i).ValueScaleType = ScaleType.Numerical

                ' Each series gets a single point, with the month label as its argument and the
                ' Decimal total converted to Double as its value. A month with no orders is
                ' plotted as 0.
                ChartTotalpo.Series(i).Points.Add(New SeriesPoint(mysAr(i), New Double() {Convert.ToDouble(myGrandtotal)}))

            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
