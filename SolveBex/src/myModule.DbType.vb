Partial Public Module myModule
    ' The name under which Frm_apcode and 20-odd other files compare myDatabasetype
    ' (DbType.OLDB, DBType.SQL, DBtype.MySql, DbType.SqlServer ...): declared here it stands before
    ' the imported System.Data.DbType, whose members no file of the program uses.
    Public Enum DbType
        Access = 0
        AccessDB = 0
        MsAccess = 0
        OLDB = 0
        SQLServer = 1
        SQL = 1
        MSSQL = 1
        MySQL = 2
    End Enum
End Module
