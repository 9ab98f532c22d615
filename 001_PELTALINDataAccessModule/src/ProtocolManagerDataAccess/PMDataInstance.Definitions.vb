Namespace ProtocolManagerDataAccess
    Partial Public Class PMDataInstance

        ''' <summary>
        ''' The SQL Server column definition of a method attribute (the same types the other
        ''' protocol instances give its data type).
        ''' </summary>
        Public Function GetDatabaseMethodAttributeDefinition(ByVal methodRow As PMDataSet.MethodAttributeRow) As String Implements IPMDataInstance.GetDatabaseMethodAttributeDefinition
            Return GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID, If(methodRow.IsMethodAtt_Value_LengthNull, 0, methodRow.MethodAtt_Value_Length))
        End Function

        Public Function GetDatabaseSampleAttributeDefinition(ByVal sampleRow As PMDataSet.SampleAttributeRow) As String Implements IPMDataInstance.GetDatabaseSampleAttributeDefinition
            Return GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID, If(sampleRow.IsSampleAtt_Value_LengthNull, 0, sampleRow.SampleAtt_Value_Length))
        End Function

        Private Shared Function GetDatabaseFieldDefinition(ByVal guid As Guid, ByVal length As Integer) As String
            Select Case guid.ToString.ToLowerInvariant
                Case "5a0dc27b-59d1-4488-9d34-04d52c158c9a", "80859f74-8b8d-4d47-9110-bf154e06f5f1"
                    Return "[UNIQUEIDENTIFIER]"
                Case "429a3dd5-ffc9-48a9-9598-0a6abbc37e1c"
                    Return "[BIT]"
                Case "be1d33d1-3df7-42e3-9bba-54d0e7d92ca8"
                    Return "[BIGINT]"
                Case "d3bfeb32-f487-4912-a02c-700afe579f45"
                    Return "[DATETIME]"
                Case "6d218207-f099-4061-b051-6e30108f0e70"
                    Return "[INTEGER]"
                Case "575c7c4c-a734-4fb7-bc5b-84344741b9f2"
                    Return String.Format("[NVARCHAR]({0})", If(length > 0, length, 4000))
                Case "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"
                    Return "[FLOAT]"
                Case "c9bfcc8a-a245-433d-9476-dc1a67843197"
                    Return "[NVARCHAR](4000)"
                Case Else
                    Throw New Exception("This Attribute Type is not supported")
            End Select
        End Function

    End Class
End Namespace
