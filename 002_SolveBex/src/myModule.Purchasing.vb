' Module members the purchasing forms use (issue 7).
Partial Public Module myModule
    ''' <summary>
    ''' The database types as Frm_recv, Frm_recvother (and other forms) compare them with
    ''' myDatabasetype under the name DbType: 0 Access (OleDb), 1 SQL Server, 2 MySQL.
    ''' </summary>
    Public Enum DbType
        Access = 0
        AccessDB = 0
        MsAccess = 0
        OLDB = 0
        Sql = 1
        MsSql = 1
        SqlServer = 1
        MySql = 2
    End Enum
End Module
