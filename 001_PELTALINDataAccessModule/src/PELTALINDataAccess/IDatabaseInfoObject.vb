Imports PELTALIN.Utilities

Namespace PELTALINDataAccess
    ''' <summary>
    ''' The interface of a database information object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDatabaseInfoObject

        ReadOnly Property DatabaseName() As String

        ReadOnly Property ServerName() As String

        ''' <summary>
        ''' Creates a connection string from the information provided
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ReadOnly Property ConnectionString() As String

        ReadOnly Property UserID() As String

        ReadOnly Property Password() As String

        ''' <summary>
        ''' get the current schema version for this database
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ReadOnly Property SchemaVersion() As String

        ReadOnly Property SchemaModuleName() As String

        ReadOnly Property ScriptsDirectory() As String

        ReadOnly Property ManyTables() As Boolean

        ''' <summary>
        ''' This is nullable, so Nothing is a third state apart from True and False. Check HasValue
        ''' before reading Value.
        ''' </summary>
        Property AuditingEnabled() As Boolean?
        ''' <summary>
        ''' applies a patch to this database object
        ''' </summary>
        ''' <param name="directory"></param>
        ''' <param name="filename"></param>
        ''' <param name="override"></param>
        ''' <returns>Upgrade message</returns>
        ''' <remarks></remarks>
        Function ApplyPatch(ByVal directory As String, ByVal filename As String, ByVal [override] As Boolean) As String

        ''' <summary>
        ''' Date is a value type and cannot be Nothing, so an absent date must be signalled another
        ''' way, such as Date.MinValue.
        ''' </summary>
        ReadOnly Property LastModifiedDate() As Date
        Function GetPermissions() As UserAccessLevel
    End Interface

End Namespace
