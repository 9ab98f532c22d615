Namespace PELTALINDataAccess

    ''' <summary>
    ''' Makes the data instance of a kind of database: PELTALINLiteDataInstance for SQLCE (the
    ''' local project file), PELTALINDataInstance for SQLServer and FFIMTDataInstance for
    ''' SQLServerManyTables.
    ''' </summary>
    Public Class DataInstanceFactory

        Private ReadOnly _instanceType As DatabaseInstanceType

        Private Sub New(ByVal instanceType As DatabaseInstanceType)
            _instanceType = instanceType
        End Sub

        ''' <summary>
        ''' The factory for the given kind; only the three kinds above have a data instance.
        ''' </summary>
        Public Shared Function GetFactory(ByVal instanceType As DatabaseInstanceType) As DataInstanceFactory
            Select Case instanceType
                Case DatabaseInstanceType.SQLCE, DatabaseInstanceType.SQLServer, DatabaseInstanceType.SQLServerManyTables
                    Return New DataInstanceFactory(instanceType)
                Case Else
                    Throw New ArgumentException("There is no data instance for database type " & instanceType.ToString & ".", "instanceType")
            End Select
        End Function

        ''' <summary>
        ''' A new data instance on the database, for the registration unit; loadData fills its
        ''' dataset at once.
        ''' </summary>
        Public Function CreateNew(ByVal databaseInfo As IDatabaseInfoObject, ByVal registrationUnit As PELTALINDataSet.RegistrationUnitRow, Optional ByVal loadData As Boolean = True) As IDataInstance
            Select Case _instanceType
                Case DatabaseInstanceType.SQLCE
                    Return New PELTALINLiteDataInstance(databaseInfo, registrationUnit, loadData)
                Case DatabaseInstanceType.SQLServerManyTables
                    Return New FFIMTDataInstance(databaseInfo, registrationUnit, loadData)
                Case Else
                    Return New PELTALINDataInstance(databaseInfo, registrationUnit, loadData)
            End Select
        End Function

    End Class

End Namespace
