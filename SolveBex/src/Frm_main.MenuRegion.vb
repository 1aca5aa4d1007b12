Imports System
Imports Stimulsoft.Report
Imports System.Data.OleDb
Imports System.DateTime
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

#Region "Menu"








#End Region

End Class
