' Reads one worksheet of an Excel workbook into a DataSet through OLE DB, keeping only rows whose
' key column is filled. The file extension picks the provider and both settings treat the first
' row as column headers. Any failure returns Nothing rather than raising.
Option Explicit On
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports DevExpress.XtraGrid.Columns
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls.TextBoxX
Imports EsritimeZone

#End Region

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

#Region "Methods"

    Private Function GetExcelSheet(ByVal filePath As String, ByVal fileName As String, ByVal sheetName As String, ByVal mPk As String) As DataSet
        Dim CnStr As String
        Dim mDataSet As New DataSet
        Dim mQuery As String
        Dim mConnection As OleDbConnection
        Dim mOleDbCmd As OleDbCommand
        Dim mOleDbDataAdapter As OleDbDataAdapter

        ' The flag is reset on every call and becomes True for any extension other than .xlsx,
        ' compared case-insensitively, so "Book.XLS" selects Jet.
        mCheckversionexcel = False
        Dim f As New FileInfo(fileName)
        If f.Extension.ToLower = ".xlsx" Then
        Else
            mCheckversionexcel = True
        End If

        mQuery = "SELECT * FROM [" & sheetName & "$]"
        ' mPk is inserted as a column name, so it must match a header in the first row.
        mQuery = mQuery & " WHERE " & mPk & " IS NOT NULL"
        If mCheckversionexcel Then
            ' filePath and fileName are joined directly, so filePath needs its trailing separator.
            CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & filePath & fileName & ";Extended Properties=""Excel 8.0;HDR=YES"""
        Else
            CnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & filePath & fileName & ";Extended Properties=""Excel 12.0 Xml;HDR=YES"""
        End If
        mConnection = New OleDbConnection(CnStr)
        Try
            mConnection.Open()
            mOleDbCmd = New OleDbCommand
            mOleDbCmd.Connection = mConnection
            mOleDbCmd.CommandText = mQuery
            mOleDbDataAdapter = New OleDbDataAdapter
            mOleDbDataAdapter.SelectCommand = mOleDbCmd
            mOleDbDataAdapter.Fill(mDataSet)

        Catch ex As Exception
            ' Callers must check for Nothing; Finally still closes the connection on this path.
            Return Nothing
        Finally
            mConnection.Close()
        End Try

        Return mDataSet
    End Function
#End Region

End Class
