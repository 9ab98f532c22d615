Namespace ProtocolManagerDataAccess
    Partial Public Class PMDataInstance

        ''' <summary>
        ''' The SQL Server column definition of a method attribute (the same types the many-tables
        ''' protocol instance gives its data type).
        ''' </summary>
        Public Function GetDatabaseMethodAttributeDefinition(ByVal methodRow As PMDataSet.MethodAttributeRow) As String Implements IPMDataInstance.GetDatabaseMethodAttributeDefinition
            Return PMMTDataInstance.GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID, If(methodRow.IsMethodAtt_Value_LengthNull, 0, methodRow.MethodAtt_Value_Length))
        End Function

        Public Function GetDatabaseSampleAttributeDefinition(ByVal sampleRow As PMDataSet.SampleAttributeRow) As String Implements IPMDataInstance.GetDatabaseSampleAttributeDefinition
            Return PMMTDataInstance.GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID, If(sampleRow.IsSampleAtt_Value_LengthNull, 0, sampleRow.SampleAtt_Value_Length))
        End Function

    End Class
End Namespace
