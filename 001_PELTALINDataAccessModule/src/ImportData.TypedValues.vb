' Converts imported string values into typed objects and maps data-type GUIDs to .NET types, using
' one shared set of GUIDs. A new data type must be added to both Select Case blocks to keep the
' declared type and the converted value in step. Failures are logged and become DBNull.Value or
' GetType(Object) instead of reaching the caller.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Partial Public Class ImportData

#Region " Property Handlers "

#Region " SampleEvent "

    ''' <summary>
    ''' The warning text is only appended to log messages for context. An empty or Nothing value
    ''' returns DBNull before the GUID is checked, so even an unknown type then logs nothing.
    ''' </summary>
    Private Function GetTypedValue(ByVal dataTypeGuid As Guid, ByVal value As String, ByVal warning As String) As Object
        Try
            If String.IsNullOrEmpty(value) Then Return DBNull.Value

            Select Case dataTypeGuid
                Case New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'Guid
                    Return New Guid(value)
                Case New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'Group Guid
                    Return New Guid(value)
                Case New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'Boolean
                    ' CBool takes "True"/"False" or numeric text, so "0" gives False and "5" gives
                    ' True.
                    Return CBool(value)
                Case New Guid("6D218207-F099-4061-B051-6E30108F0E70") 'Int32
                    Return Convert.ToInt32(value)
                Case New Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") 'Int64
                    Dim int As Int64
                    ' Checking with TryParse first means bad input such as "12a" logs one "Invalid
                    ' Int64 value" warning and skips the exception logging in the Catch block.
                    If Int64.TryParse(value, int) Then
                        Return Convert.ToInt64(value)
                    Else
                        ExceptionHandling.LogWarning("Invalid Int64 value: " & value & ", " & warning)
                        Return DBNull.Value
                    End If
                Case New Guid("d3bfeb32-f487-4912-a02c-700afe579f45") 'DateTime
                    Return Convert.ToDateTime(value)
                Case New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'String
                    Return value
                Case New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") 'Double
                    Return Convert.ToDouble(value)
                Case New Guid("c9bfcc8a-a245-433d-9476-dc1a67843197") 'Image
                    ' Image values pass through as the raw string, matching the String type that
                    ' GetPeltalinType reports for Image.
                    Return value
                Case Else
                    ' This is caught below, so an unknown GUID also yields DBNull.Value plus a
                    ' logged exception.
                    Throw New Exception("Unsupported DataType in Method Attribute")
            End Select
        Catch ex As Exception
            ' Any failed conversion ends here, for example "abc" as Int32 or a malformed GUID
            ' string.
            ExceptionHandling.LogWarning("Error strongly typing value: " & value & ", " & warning)
            ExceptionHandling.LogExceptionInHandler(ex, False)
            Return DBNull.Value
        End Try
    End Function

#End Region

#Region " Methods "

    ''' <summary>
    ''' Parses no value; an unknown GUID is logged and falls back to GetType(Object).
    ''' </summary>
    Private Function GetPeltalinType(ByVal dataTypeGuid As Guid) As Type
        Try

            Select Case dataTypeGuid
                Case New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'Guid
                    Return GetType(Guid)
                Case New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'Group GUID
                    Return GetType(Guid)
                Case New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'Boolean
                    Return GetType(Boolean)
                Case New Guid("6D218207-F099-4061-B051-6E30108F0E70") 'Int32
                    Return GetType(Integer)
                Case New Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") 'Int64
                    Return GetType(Long)
                Case New Guid("d3bfeb32-f487-4912-a02c-700afe579f45") 'DateTime
                    Return GetType(DateTime)
                Case New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'String
                    Return GetType(String)
                Case New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") 'Double
                    Return GetType(Double)
                Case New Guid("c9bfcc8a-a245-433d-9476-dc1a67843197") 'Image
                    Return GetType(String)
                Case Else
                    Throw New Exception("Unsupported DataType in Method Attribute")
            End Select

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
            Return GetType(Object)
        End Try
    End Function

#End Region

#End Region

End Class
