Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace ProtocolManagerDataAccess
    ''' <summary>
    ''' This is the interface for the Protocol DataInstance for the application
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IPMDataInstance

        Property DataSet() As PMDataSet
        ''' <summary>
        ''' This is separate from the PELTALIN data instance's connection string, so protocol definitions
        ''' are read through their own connection.
        ''' </summary>
        ReadOnly Property ConnectionString() As String

        Function UpdateMethod() As Boolean
        Function UpdateProtocol() As Boolean
        Function UpdateEntireDataset() As Boolean

        ''' <summary>
        ''' Retrieves the databaseSampleTable name from a methodRow
        ''' </summary>
        ''' <param name="methodRow"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetDataBaseSampleTableName(ByVal methodRow As PMDataSet.MethodRow) As String
        Function GetDataBaseAttributeTableName(ByVal methodRow As PMDataSet.MethodRow) As String
        ''' <summary>
        ''' The parameter is a SampleAttributeRow despite its name. The method-level counterpart
        ''' below takes a MethodAttributeRow.
        ''' </summary>
        Function GetDatabaseSampleAttributeDefinition(ByVal methodRow As PMDataSet.SampleAttributeRow) As String
        Function GetDatabaseMethodAttributeDefinition(ByVal methodRow As PMDataSet.MethodAttributeRow) As String


        ''' <summary>
        ''' Creates a new DataInstanceObject based on IPMDataInstance
        ''' </summary>
        ''' <param name="myDatabaseInfoObject"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function CreateNew(ByVal myDatabaseInfoObject As IDatabaseInfoObject) As IPMDataInstance

    End Interface


End Namespace
