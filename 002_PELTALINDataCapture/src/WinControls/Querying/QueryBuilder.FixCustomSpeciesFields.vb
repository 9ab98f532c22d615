' Turns species GUID columns of a query result table into readable symbols for display. The
' function makes two passes over the table. The first covers the six USpp, MSpp and LSpp GUID
' columns, and the second covers the canopy and soil surface columns, with RemoveNullRecords run
' between them. Each pass adds a text column for every source column present, looks up each row's
' GUIDs in the LocalSpecies table of the current application data set, and copies the matching
' LocalSpecies_Symbol into the new columns. It then drops the source columns and returns the
' resulting table, or Nothing after a logged exception.
Imports DataAccessModule
Imports PELTALIN.DataCapture.WinControls.DlgCriteria
Imports Microsoft.ReportingServices
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule

Namespace WinControls.Querying

Partial Public Class QueryBuilder
    Inherits UserControl

#Region " adjust returned table "

    ''' <summary>
    ''' Expects species columns that hold Guid values or DBNull. None of the label names it adds
    ''' (such as USpp1 or Top Canopy) may already exist, because adding a duplicate column name
    ''' throws and sends control to the Catch. Rows whose GUIDs find no LocalSpecies row keep DBNull
    ''' in the label column.
    ''' </summary>
    Private Function FixCustomSpeciesFields(ByVal tempTable As DataTable) As DataTable
        ' Any exception from either pass, such as a cast of a non-Guid value to Guid, goes to the
        ' Catch at the end.
        Try

            '***************************************************************************************************************
            'ADDED IN 1.5.0 update
            'SpeciesData
            '***************************************************************************************************************
            With tempTable
                ' Set when at least one of the six GUID columns is present. If none is, the lookup
                ' and column removal of this pass are skipped and the table is left as it came in.
                Dim containsUniversalSpeciesFields As Boolean = False

                'if the labels do not exist, add them to the table so values are set later
                If .Columns("USpp1_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    ' The string indexer returns Nothing for a missing column, so each label
                    ' column is created only beside its GUID column. A DataColumn built from just
                    ' a name holds strings.
                    .Columns.Add(New DataColumn("USpp1"))
                End If
                If .Columns("USpp2_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    .Columns.Add(New DataColumn("USpp2"))
                End If
                If .Columns("MSpp1_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    .Columns.Add(New DataColumn("MSpp1"))
                End If
                If .Columns("MSpp2_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    .Columns.Add(New DataColumn("MSpp2"))
                End If
                If .Columns("LSpp1_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    .Columns.Add(New DataColumn("LSpp1"))
                End If
                If .Columns("LSpp2_GUID") IsNot Nothing Then
                    containsUniversalSpeciesFields = True
                    .Columns.Add(New DataColumn("LSpp2"))
                End If


                'if one of the fields is in the table
                If containsUniversalSpeciesFields = True Then

                    'set the label for the values in the row
                    For Each r As DataRow In .Rows

                        ' Collects the row's non-null GUIDs as a quoted, comma-separated list for
                        ' an IN filter. For example, with USpp1_GUID = A, MSpp2_GUID = B and the
                        ' rest DBNull, it becomes 'A','B', before the trim below.
                        Dim queryString As String = ""


                        'base the query on whether or not the GUID is null
                        If .Columns.Contains("USpp1_GUID") Then
                            If Not IsDBNull(r("USpp1_GUID")) Then
                                queryString &= "'" & CType(r("USpp1_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("USpp2_GUID") Then
                            If Not IsDBNull(r("USpp2_GUID")) Then
                                queryString &= "'" & CType(r("USpp2_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("MSpp1_GUID") Then
                            If Not IsDBNull(r("MSpp1_GUID")) Then
                                queryString &= "'" & CType(r("MSpp1_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("MSpp2_GUID") Then
                            If Not IsDBNull(r("MSpp2_GUID")) Then
                                queryString &= "'" & CType(r("MSpp2_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LSpp1_GUID") Then
                            If Not IsDBNull(r("LSpp1_GUID")) Then
                                queryString &= "'" & CType(r("LSpp1_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LSpp2_GUID") Then
                            If Not IsDBNull(r("LSpp2_GUID")) Then
                                queryString &= "'" & CType(r("LSpp2_GUID"), Guid).ToString & "',"
                            End If
                        End If
                        ' Strips the trailing comma left by the last appended value, so 'A','B',
                        ' becomes 'A','B'. A row whose present GUID columns are all DBNull ends
                        ' with an empty string and is skipped with its labels left DBNull.
                        queryString = queryString.Trim(","c)

                        'skip the row if nothing was added to the query string
                        If String.IsNullOrEmpty(queryString) Then Continue For
                        ' One filter query fetches every LocalSpecies row for this row's GUIDs at
                        ' once. The GUID column is converted to text so it can be compared with
                        ' the quoted strings built from Guid.ToString. A GUID that appears in
                        ' several columns just repeats in the IN list.
                        Dim localSpecies_Results() As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select( _
                                                            "CONVERT(" & "LocalSpecies_GUID" & ", 'System.String') IN ( " & queryString & ")")

                        ' The results are not ordered by column, so each species row is tested
                        ' against all six columns. One species row can fill several labels when
                        ' the same GUID sits in more than one column.
                        For Each localSpeciesRow As DataRow In localSpecies_Results

                            ' Contains guards against GUID columns absent from this query, and the
                            ' DBNull test keeps CType from failing before the GUID comparison.
                            If .Columns.Contains("USpp1_GUID") AndAlso Not IsDBNull(r("USpp1_GUID")) AndAlso _
                                Not IsDBNull(CType(r("USpp1_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("USpp1_GUID"), Guid) Then

                                r("USpp1") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("USpp2_GUID") AndAlso Not IsDBNull(r("USpp2_GUID")) AndAlso _
                                Not IsDBNull(CType(r("USpp2_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("USpp2_GUID"), Guid) Then

                                r("USpp2") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("MSpp1_GUID") AndAlso Not IsDBNull(r("MSpp1_GUID")) AndAlso _
                                Not IsDBNull(CType(r("MSpp1_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("MSpp1_GUID"), Guid) Then

                                r("MSpp1") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("MSpp2_GUID") AndAlso Not IsDBNull(r("MSpp2_GUID")) AndAlso _
                                Not IsDBNull(CType(r("MSpp2_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("MSpp2_GUID"), Guid) Then

                                r("MSpp2") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LSpp1_GUID") AndAlso Not IsDBNull(r("LSpp1_GUID")) AndAlso _
                                Not IsDBNull(CType(r("LSpp1_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LSpp1_GUID"), Guid) Then

                                r("LSpp1") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LSpp2_GUID") AndAlso Not IsDBNull(r("LSpp2_GUID")) AndAlso _
                                Not IsDBNull(CType(r("LSpp2_GUID"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LSpp2_GUID"), Guid) Then

                                r("LSpp2") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                        Next

                    Next

                    'remove the GUID field from display
                    If .Columns.Contains("USpp1_GUID") Then .Columns.Remove("USpp1_GUID")
                    ' Like the line above, these removals run only after the row loop, which still
                    ' reads every GUID column for each row.
                    If .Columns.Contains("USpp2_GUID") Then .Columns.Remove("USpp2_GUID")
                    If .Columns.Contains("MSpp1_GUID") Then .Columns.Remove("MSpp1_GUID")
                    If .Columns.Contains("MSpp2_GUID") Then .Columns.Remove("MSpp2_GUID")
                    If .Columns.Contains("LSpp1_GUID") Then .Columns.Remove("LSpp1_GUID")
                    If .Columns.Contains("LSpp2_GUID") Then .Columns.Remove("LSpp2_GUID")
                    ' Drops a LocalSpecies_Symbol column if the table has one, so only the added
                    ' label columns carry symbol text.
                    If tempTable.Columns.Contains("LocalSpecies_Symbol") Then .Columns.Remove("LocalSpecies_Symbol")

                End If
            End With


            '***************************************************************************************************************
            'ADDED IN 1.5.0 update
            'OrganismData
            '***************************************************************************************************************
            tempTable = RemoveNullRecords(tempTable)

            ' tempTable now refers to whatever table RemoveNullRecords returned, so this second
            ' pass and the final Return work on that table.
            With tempTable

                ' Same scheme as the first pass, but the source columns TopCan, LowCan1 to LowCan5
                ' and SoilSurf hold the GUIDs and map to spaced display names.
                Dim containsCustomSpeciesSampleData As Boolean = False

                'if the labels do not exist, add them to the table so values are set later
                If .Columns("TopCan") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    ' The label name differs from its source column, e.g. TopCan fills Top Canopy,
                    ' so both columns exist side by side until the source is removed.
                    .Columns.Add(New DataColumn("Top Canopy"))
                End If
                If .Columns("LowCan1") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Low Canopy 1"))
                End If
                If .Columns("LowCan2") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Low Canopy 2"))
                End If
                If .Columns("LowCan3") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Low Canopy 3"))
                End If
                If .Columns("LowCan4") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Low Canopy 4"))
                End If
                If .Columns("LowCan5") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Low Canopy 5"))
                End If
                If .Columns("SoilSurf") IsNot Nothing Then
                    containsCustomSpeciesSampleData = True
                    .Columns.Add(New DataColumn("Soil Surface"))
                End If

                'if one of the fields is in the table
                If containsCustomSpeciesSampleData = True Then

                    'set the label for the values in the row
                    For Each r As DataRow In .Rows

                        ' Built as in the first pass. A row with TopCan = A and LowCan3 = B yields
                        ' 'A','B' after the trim below.
                        Dim queryString As String = ""

                        'base the query on whether or not the GUID is null
                        If .Columns.Contains("TopCan") Then
                            If Not IsDBNull(r("TopCan")) Then
                                queryString &= "'" & CType(r("TopCan"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LowCan1") Then
                            If Not IsDBNull(r("LowCan1")) Then
                                queryString &= "'" & CType(r("LowCan1"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LowCan2") Then
                            If Not IsDBNull(r("LowCan2")) Then
                                queryString &= "'" & CType(r("LowCan2"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LowCan3") Then
                            If Not IsDBNull(r("LowCan3")) Then
                                queryString &= "'" & CType(r("LowCan3"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LowCan4") Then
                            If Not IsDBNull(r("LowCan4")) Then
                                queryString &= "'" & CType(r("LowCan4"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("LowCan5") Then
                            If Not IsDBNull(r("LowCan5")) Then
                                queryString &= "'" & CType(r("LowCan5"), Guid).ToString & "',"
                            End If
                        End If
                        If .Columns.Contains("SoilSurf") Then
                            If Not IsDBNull(r("SoilSurf")) Then
                                queryString &= "'" & CType(r("SoilSurf"), Guid).ToString & "',"
                            End If
                        End If
                        ' Trimming removes the trailing comma. An empty result means every present
                        ' source column was DBNull, and the row keeps DBNull labels.
                        queryString = queryString.Trim(","c)
                        'skip the row if no value has been set
                        If String.IsNullOrEmpty(queryString) Then Continue For

                        ' Same LocalSpecies lookup as the first pass, against the same application
                        ' data set.
                        Dim localSpecies_Results() As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select( _
                                                            "CONVERT(" & "LocalSpecies_GUID" & ", 'System.String') IN ( " & queryString & ")")

                        ' Each species row is checked against all seven source columns, so a GUID
                        ' repeated across canopy layers sets every matching label.
                        For Each localSpeciesRow As DataRow In localSpecies_Results

                            If .Columns.Contains("TopCan") AndAlso Not IsDBNull(r("TopCan")) AndAlso _
                                Not IsDBNull(CType(r("TopCan"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("TopCan"), Guid) Then

                                ' Only the symbol is copied. Rows with no matching LocalSpecies
                                ' row leave this label DBNull.
                                r("Top Canopy") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LowCan1") AndAlso Not IsDBNull(r("LowCan1")) AndAlso _
                                Not IsDBNull(CType(r("LowCan1"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LowCan1"), Guid) Then

                                r("Low Canopy 1") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LowCan2") AndAlso Not IsDBNull(r("LowCan2")) AndAlso _
                                Not IsDBNull(CType(r("LowCan2"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LowCan2"), Guid) Then

                                r("Low Canopy 2") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LowCan3") AndAlso Not IsDBNull(r("LowCan3")) AndAlso _
                                Not IsDBNull(CType(r("LowCan3"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LowCan3"), Guid) Then

                                r("Low Canopy 3") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LowCan4") AndAlso Not IsDBNull(r("LowCan4")) AndAlso _
                                Not IsDBNull(CType(r("LowCan4"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LowCan4"), Guid) Then

                                r("Low Canopy 4") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("LowCan5") AndAlso Not IsDBNull(r("LowCan5")) AndAlso _
                                Not IsDBNull(CType(r("LowCan5"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("LowCan5"), Guid) Then

                                r("Low Canopy 5") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                            If .Columns.Contains("SoilSurf") AndAlso Not IsDBNull(r("SoilSurf")) AndAlso _
                                Not IsDBNull(CType(r("SoilSurf"), Guid)) AndAlso _
                                CType(localSpeciesRow("LocalSpecies_GUID"), Guid) = CType(r("SoilSurf"), Guid) Then

                                r("Soil Surface") = localSpeciesRow("LocalSpecies_Symbol")
                            End If

                        Next
                    Next
                    ' Source columns are removed only after the row loop, which reads them for
                    ' every row. The label columns added above stay.
                    If .Columns.Contains("TopCan") Then .Columns.Remove("TopCan")
                    If .Columns.Contains("LowCan1") Then .Columns.Remove("LowCan1")
                    If .Columns.Contains("LowCan2") Then .Columns.Remove("LowCan2")
                    If .Columns.Contains("LowCan3") Then .Columns.Remove("LowCan3")
                    If .Columns.Contains("LowCan4") Then .Columns.Remove("LowCan4")
                    If .Columns.Contains("LowCan5") Then .Columns.Remove("LowCan5")
                    If .Columns.Contains("SoilSurf") Then .Columns.Remove("SoilSurf")

                    ' Drops a LocalSpecies_Symbol column if one is present. Name lookup in a
                    ' DataColumnCollection ignores case, so the Localspecies spelling still finds
                    ' it.
                    If .Columns.Contains("Localspecies_Symbol") Then .Columns.Remove("LocalSpecies_Symbol")

                End If
            End With

            '***************************************************************************************************************
            'END ADDED IN 1.5.0 update
            '***************************************************************************************************************

            Return tempTable
        Catch ex As Exception
            ' Errors are logged and not rethrown. The function then ends without a Return, so the
            ' caller receives Nothing and has to handle that case.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region
End Class

End Namespace
