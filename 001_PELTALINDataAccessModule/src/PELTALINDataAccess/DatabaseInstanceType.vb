Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports PELTALIN.Utilities
Imports PELTALIN.Utilities.EncryptionFunctions
Imports PELTALIN.Utilities.DataViewTools, PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess

#Region " Enum's "
    ''' <summary>
    ''' Values are set explicitly, so reordering members does not change their numbers.
    ''' </summary>
    Public Enum DatabaseInstanceType
        SQLServer = 0
        SQLCE = 1
        SQLServerManyTables = 2
        ' Further names the callers compare against; none of them is produced by the start-up.
        Server = 3
        Client = 4
        Local = 5
        Mobile = 6
        SQLiteInstance = 7
        ExternalDatabaseInstance = 8
        ServerReader = 9
        Remote = 10
        LocalExport = 11
        Laptop = 12
        Developer = 13
        Access = 14
        WinCE = 15
        VPCSqlStandard = 16
        Tablet = 17
        Survey_Pro = 18
        Sql_Server = 19
        SqlServerCe = 20
        SqlReplicationSubscriber = 21
        SQL_Server_Express = 22
        SQL_Server_CE = 23
        SQLServerInstance = 24
        SQLServerExpress = 25
        SQLServerCompact = 26
        SQLCeInstance = 27
        Project = 28
        Pocket = 29
        Pda = 30
        Pc = 31
        PELTALIN_SQL_Server_Express = 32
        PELTALIN_SQL_Server = 33
        PELTALIN_SQL_CE = 34
        Original_4_0 = 35
        MicrosoftSqlServerCompact = 36
        MicrosoftSqlServer = 37
        Desktop = 38
        Access97 = 39
        Access2000 = 40
        SQLite = 41
    End Enum

#End Region

End Namespace
