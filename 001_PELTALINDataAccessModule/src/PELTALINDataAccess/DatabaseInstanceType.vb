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
        ' Two names callers compare against whose code does not show the edition they serve (the
        ' query builder's Access, the field coordination pane's ExternalDatabaseInstance); the
        ' start-up produces neither.
        ExternalDatabaseInstance = 3
        Access = 4
    End Enum

#End Region

End Namespace
