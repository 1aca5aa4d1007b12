Imports DevExpress.XtraCharts.Designer
Imports System.Security.Principal
Imports MySql.Data.MySqlClient
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

End Class
