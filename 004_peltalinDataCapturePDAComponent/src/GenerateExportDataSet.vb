Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
''' <summary>
''' Each walker copies a related row only when its key is not yet in the partial set. Rows shared by
''' several sample events, protocols or plots are therefore copied once, and their children are
''' walked only on that first copy. The keyed typed tables would otherwise reject the duplicates.
''' </summary>
Public Class GenerateExportDataSet

#Region "Methods"
    ''' <summary>
    ''' Returns one untyped DataSet holding the protocol tables, the PELTALIN tables and Schema_Def.
    ''' The result is assigned only after every step has finished, so an exception raised in this
    ''' body is logged and Nothing is returned.
    ''' </summary>
    Public Shared Function GenerateExportDataSet(ByVal PELTALINDataInstance As PELTALINDataInstance, ByVal SampleEvents As List(Of SampleEventRow)) As DataSet
        Dim dsPELTALINDataSet As DataSet
        Dim myPELTALINDataSet As New PELTALINDataSet
        Dim myPMDataSet As New PMDataSet
        Dim myDataSet As New DataSet
        Dim SchemaTable
        Try

            'create a new datatable
            SchemaTable = New DataTable
            ' Schema_Def is looked up by this name in AttachSchemaToDataSet, in the char loop and
            ' in PrettyPrint.
            SchemaTable.TableName = "Schema_Def"
            myDataSet.Tables.Add(SchemaTable)
            'making sure to add the Schema information to the new dataset (Schema_Version already exists in myPM)
            myPMDataSet.Schema_Version.Merge(PELTALINDataInstance.ProtocolDataInstance.DataSet.Schema_Version)

            'add RegistrationUnit row containing sample data
            myPELTALINDataSet.RegistrationUnit.Rows.Add( _
                     copyrow(PELTALINDataInstance.DataSet.RegistrationUnit(0), myPELTALINDataSet.RegistrationUnit))

            ' Every selected event is copied first, then its protocol links, monitoring statuses
            ' and plot are walked.
            For Each SampleEventRow As SampleEventRow In SampleEvents
                myPELTALINDataSet.SampleEvent.Rows.Add( _
                         copyrow(SampleEventRow, myPELTALINDataSet.SampleEvent))
                MM_SampleEvent_Protocol(SampleEventRow, myPELTALINDataSet, PELTALINDataInstance, myPMDataSet)
                MM_MonitoringStatus_SampleEvent(SampleEventRow, myPELTALINDataSet, PELTALINDataInstance)
                MacroPlot(SampleEventRow, myPELTALINDataSet, PELTALINDataInstance)
            Next

            'merging LU_Shape into myPM
            myPMDataSet.LU_Shape.Merge(PELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Shape)
            'merging LU_DataLevel into myPM
            myPMDataSet.LU_DataLevel.Merge(PELTALINDataInstance.ProtocolDataInstance.DataSet.LU_DataLevel)
            'merging LU_Unit into myPM
            myPMDataSet.LU_Unit.Merge(PELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Unit)
            'merging LU_DataType into myPM
            myPMDataSet.LU_DataType.Merge(PELTALINDataInstance.ProtocolDataInstance.DataSet.LU_DataType)


            ' Tables.Add(name) returns a new, empty untyped table in myDataSet, and merging into
            ' it copies both the columns and the rows of the PMDataSet table. This runs after the
            ' loop and the lookup merges so that everything gathered is included. Tables.Add
            ' throws on a name already present, and at this point only Schema_Def exists.
            For Each dt As DataTable In myPMDataSet.Tables
                myDataSet.Tables(myDataSet.Tables.Add(dt.TableName).TableName).Merge(myPMDataSet.Tables(dt.TableName))
            Next

            'merging LU_LifeForm  in to myPELTALINDataSet
            myPELTALINDataSet.LU_LifeForm.Merge(PELTALINDataInstance.DataSet.LU_LifeForm)
            'merging LocalSpecies  in to myPELTALINDataSet
            myPELTALINDataSet.LocalSpecies.Merge(PELTALINDataInstance.DataSet.LocalSpecies)


            'merging MM_LocalSpecies_SpeciesPickList in to myPELTALINDataSet
            myPELTALINDataSet.MM_LocalSpecies_SpeciesPickList.Merge(PELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList)
            myPELTALINDataSet.SpeciesPickList.Merge(PELTALINDataInstance.DataSet.SpeciesPickList)

            ' Walks from the last column down, so removing a column does not shift the index of
            ' one still to be checked. With 5 columns, i runs 4, 3, 2, 1, 0. Only columns whose
            ' names begin with "LocalSpecies_" are kept.
            Dim i As Int32 = myPELTALINDataSet.LocalSpecies.Columns.Count
            Do While i > 0
                i = i - 1
                Dim myColumn As DataColumn = myPELTALINDataSet.LocalSpecies.Columns.Item(i)
                If Not (myColumn.ColumnName.StartsWith("LocalSpecies_")) Then
                    myColumn.Table.Columns.Remove(myColumn)
                End If
            Loop

            ' Rows gathered into MM_MonitoringStatus_SampleEvent and MonitoringStatus by the loop
            ' above are discarded here. All five tables reach the package with their columns but
            ' no rows.
            myPELTALINDataSet.Tables("LU_LifeCycle").Rows.Clear()
            myPELTALINDataSet.Tables("MasterSpecies").Rows.Clear()
            myPELTALINDataSet.Tables("AuxSpecies").Rows.Clear()
            myPELTALINDataSet.Tables("MM_MonitoringStatus_SampleEvent").Rows.Clear()
            myPELTALINDataSet.Tables("MonitoringStatus").Rows.Clear()

            ' The PELTALIN tables are merged only after their columns were pruned and rows cleared,
            ' so the package takes the reduced shape. Tables are matched by name.
            myDataSet.Merge(myPELTALINDataSet)

            ' Runs one sp_columns query for each table now in myDataSet, each with its own new
            ' connection.
            For Each dt As DataTable In myDataSet.Tables
                AttachSchemaToDataSet(myDataSet, dt.TableName, New SqlClient.SqlConnection(PELTALINDataInstance.ConnectionString))
            Next


            'change all char types to varchar
            For Each dr As DataRow In myDataSet.Tables("Schema_Def").Rows
                ' Only a TYPE_NAME of exactly "char" matches, and it becomes "nvarchar". Rows with
                ' "nchar", "varchar" or "nvarchar" are left as they are.
                If dr("TYPE_NAME") = "char" Then
                    dr("TYPE_NAME") = "nvarchar"
                End If
            Next

            'make sure that we have the proper schema def (table names, primary keys)
            PrettyPrint(myDataSet, New SqlClient.SqlConnection(PELTALINDataInstance.ConnectionString))

            dsPELTALINDataSet = myDataSet

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return (dsPELTALINDataSet)
    End Function

    Public Shared Sub MM_SampleEvent_Protocol(ByVal SampleEventRow As SampleEventRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance, ByVal PartialPMDataSet As PMDataSet)
        Try
            'find the MM_SampleEvent_ProtocolRow in the original dataset
            Dim tmpMM_SampleEvent_ProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow = Nothing

            ' The link rows come from the source dataset, and the matching row is looked up again
            ' by its composite key before it is copied.
            Dim SampleEventProtocolRowArray() As PELTALINDataSet.MM_SampleEvent_ProtocolRow = SampleEventRow.GetMM_SampleEvent_ProtocolRows()
            For Each SampleEventProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow In SampleEventProtocolRowArray
                If PartialPELTALINDataset.MM_SampleEvent_Protocol.FindByMM_SampleEvent_GUIDMM_Protocol_GUID(SampleEventProtocolRow.MM_SampleEvent_GUID, SampleEventProtocolRow.MM_Protocol_GUID) Is Nothing Then
                    If Not (SampleEventProtocolRow Is Nothing) Then
                        tmpMM_SampleEvent_ProtocolRow = PELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.FindByMM_SampleEvent_GUIDMM_Protocol_GUID(SampleEventProtocolRow.MM_SampleEvent_GUID, SampleEventProtocolRow.MM_Protocol_GUID)
                        'add the row into the new set.
                        PartialPELTALINDataset.MM_SampleEvent_Protocol.Rows.Add( _
                            copyrow(tmpMM_SampleEvent_ProtocolRow, PartialPELTALINDataset.MM_SampleEvent_Protocol))

                        'continue to walk the tree
                        Protocol(SampleEventProtocolRow, PELTALINDataInstance, PartialPMDataSet)
                    End If
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' A protocol GUID missing from the protocol source is skipped without error. Versions and
    ''' method links are walked only when the protocol is first added.
    ''' </summary>
    Public Shared Sub Protocol(ByVal MM_SampleEvent_ProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow, ByVal PELTALINDataInstance As PELTALINDataInstance, ByVal PartialPMDataset As PMDataSet)
        Try
            'find the Protocol row in the original dataset
            If PartialPMDataset.Protocol.FindByProtocol_GUID(MM_SampleEvent_ProtocolRow.MM_Protocol_GUID) Is Nothing Then
                Dim ProtocolRow As PMDataSet.ProtocolRow = PELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(MM_SampleEvent_ProtocolRow.MM_Protocol_GUID)

                If Not (ProtocolRow Is Nothing) Then
                    PartialPMDataset.Protocol.Rows.Add( _
                          copyrow(ProtocolRow, PartialPMDataset.Protocol))
                    ProtocolVersion(ProtocolRow, PartialPMDataset, PELTALINDataInstance)
                    MM_Protocol_Method(ProtocolRow, PartialPMDataset, PELTALINDataInstance)
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Shared Sub ProtocolVersion(ByVal ProtocolRow As PMDataSet.ProtocolRow, ByVal PartialPMDataset As PMDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            'find the ProtocolVersionRow in the original dataset
            Dim tmpProtocolVersionRow As PMDataSet.ProtocolVersionRow = Nothing
            Dim ProtocolVersionRowArray() As PMDataSet.ProtocolVersionRow = ProtocolRow.GetProtocolVersionRows()


            For Each dr As PMDataSet.ProtocolVersionRow In ProtocolVersionRowArray
                'Don't want to pass in the MM table since that would pull in every protocol version related to that protocol version
                If PartialPMDataset.ProtocolVersion.FindByProtocolVersion_GUID(dr.ProtocolVersion_Protocol_GUID) Is Nothing Then
                    If Not (dr Is Nothing) Then
                        'pull the original
                        tmpProtocolVersionRow = PELTALINDataInstance.ProtocolDataInstance.DataSet.ProtocolVersion.FindByProtocolVersion_GUID(dr.ProtocolVersion_GUID)
                        'add our ProtocolVersion row into the new set.
                        PartialPMDataset.ProtocolVersion.Rows.Add( _
                            copyrow(tmpProtocolVersionRow, PartialPMDataset.ProtocolVersion))
                    End If
                End If
            Next
            'no more child tables.

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Shared Sub MM_Protocol_Method(ByVal ProtocolRow As PMDataSet.ProtocolRow, ByVal PartialPMDataset As PMDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            'get the child table
            Dim MM_Protocol_MethodRowArray() As PMDataSet.MM_Protocol_MethodRow = ProtocolRow.GetMM_Protocol_MethodRows()


            ' Link rows are copied straight from the protocol's child rows, while the method
            ' itself is looked up by GUID in Method.
            For Each dr As PMDataSet.MM_Protocol_MethodRow In MM_Protocol_MethodRowArray

                If PartialPMDataset.MM_Protocol_Method.FindByMM_Protocol_GUIDMM_Method_GUID(dr.MM_Protocol_GUID, dr.MM_Method_GUID) Is Nothing Then
                    If Not (dr Is Nothing) Then
                        'add the MM_Protocol_MethodRow into the new set.
                        PartialPMDataset.MM_Protocol_Method.Rows.Add( _
                            copyrow(dr, PartialPMDataset.MM_Protocol_Method))

                        'keep going along this chain of tables
                        Method(dr, PartialPMDataset, PELTALINDataInstance)
                    End If
                End If

            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' A method linked from several protocols is copied once, together with its versions,
    ''' attributes and sample attributes. A GUID absent from the source Method table adds nothing.
    ''' </summary>
    Public Shared Sub Method(ByVal MM_Protocol_MethodRow As PMDataSet.MM_Protocol_MethodRow, ByVal PartialPMDataset As PMDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            'if there is already an entry for the method, then we do not need to try to extract information to it again
            'the Lookup methods from Methodologies
            If PartialPMDataset.Method.FindByMethod_GUID(MM_Protocol_MethodRow.MM_Method_GUID) Is Nothing Then

                If Not PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(MM_Protocol_MethodRow.MM_Method_GUID) Is Nothing Then

                    Dim MethodRow As PMDataSet.MethodRow = PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(MM_Protocol_MethodRow.MM_Method_GUID)
                    'add the new row to the data set.
                    PartialPMDataset.Method.Rows.Add( _
                              copyrow(MethodRow, PartialPMDataset.Method))
                    MethodVersion(MethodRow, PartialPMDataset)
                    MethodAttribute(MethodRow, PartialPMDataset)
                    SampleAttribute(MethodRow, PartialPMDataset, PELTALINDataInstance)
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    Public Shared Sub MethodVersion(ByVal MethodRow As PMDataSet.MethodRow, ByVal PartialPMDataset As PMDataSet)

        Try
            'get the array of MethodVersions
            Dim MethodVersionRowArray() As PMDataSet.MethodVersionRow = MethodRow.GetMethodVersionRows()

            'loop through the MethodVersions
            For Each dr As PMDataSet.MethodVersionRow In MethodVersionRowArray

                'if the MethodVersion is not already in the dataset then add it
                If PartialPMDataset.MethodVersion.FindByMethodVersion_GUID(dr.MethodVersion_GUID) Is Nothing Then
                    'add a row to the table for this dataset
                    If Not (dr Is Nothing) Then
                        PartialPMDataset.MethodVersion.Rows.Add( _
                                  copyrow(dr, PartialPMDataset.MethodVersion))
                    End If
                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    Public Shared Sub MethodAttribute(ByVal MethodRow As PMDataSet.MethodRow, ByVal PartialPMDataset As PMDataSet)
        Try
            Dim MethodAttributeRowArray() As PMDataSet.MethodAttributeRow = MethodRow.GetMethodAttributeRows()
            Dim MethodAttributeCodeRowArray() As PMDataSet.MethodAttributeCodeRow

            'The text datatype guid
            Const DTGuid As String = "6d218207-f099-4061-b051-6e30108f0e70"

            ' Attributes whose data type equals DTGuid are left out together with all of their
            ' codes. Codes are gathered only for attributes added here. VB And evaluates both
            ' conditions.
            For Each dr As PMDataSet.MethodAttributeRow In MethodAttributeRowArray
                'If the MethodAttribute is not already in the dataset then add it
                'Memo comments and Longitude/Latitude cannot come through PELTALIN2 so skip them
                If PartialPMDataset.MethodAttribute.FindByMethodAtt_GUID(dr.MethodAtt_GUID) Is Nothing And dr.MethodAtt_DataType_GUID <> New Guid(DTGuid) Then
                    'add a row to the table for this dataset
                    If Not (dr Is Nothing) Then
                        PartialPMDataset.MethodAttribute.Rows.Add( _
                                  copyrow(dr, PartialPMDataset.MethodAttribute))
                        'to populate the MethodAttributeCode table
                        Dim mycodedr As PMDataSet.MethodAttributeCodeRow
                        ' A code already present from another attribute is not added again.
                        MethodAttributeCodeRowArray = dr.GetMethodAttributeCodeRows()
                        For Each mycodedr In MethodAttributeCodeRowArray
                            If PartialPMDataset.MethodAttributeCode.FindByMethodAttributeCode_GUID(mycodedr.MethodAttributeCode_GUID) Is Nothing Then
                                If Not (mycodedr Is Nothing) Then
                                    PartialPMDataset.MethodAttributeCode.Rows.Add( _
                                              copyrow(mycodedr, PartialPMDataset.MethodAttributeCode))
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same pattern as MethodAttribute, but without the data-type filter.
    ''' </summary>
    Public Shared Sub SampleAttribute(ByVal MethodRow As PMDataSet.MethodRow, ByVal PartialPMDataset As PMDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)
        Try
            Dim SampleAttributeRowArray() As PMDataSet.SampleAttributeRow = MethodRow.GetSampleAttributeRows()
            Dim SampleAttributeCodeRowArray() As PMDataSet.SampleAttributeCodeRow


            'loop through the SampleAttributeRow 
            For Each dr As PMDataSet.SampleAttributeRow In SampleAttributeRowArray

                'if the SampleAttribute is not already in the dataset then add it
                If PartialPMDataset.SampleAttribute.FindBySampleAtt_GUID(dr.SampleAtt_GUID) Is Nothing Then

                    'add a row to the table for this dataset

                    If Not (dr Is Nothing) Then
                        PartialPMDataset.SampleAttribute.Rows.Add( _
                                  copyrow(dr, PartialPMDataset.SampleAttribute))
                        'populate the SampleAttributeCode table
                        Dim mycodedr As PMDataSet.SampleAttributeCodeRow
                        SampleAttributeCodeRowArray = dr.GetSampleAttributeCodeRows()
                        For Each mycodedr In SampleAttributeCodeRowArray
                            If PartialPMDataset.SampleAttributeCode.FindBySampleAttributeCode_GUID(mycodedr.SampleAttributeCode_GUID) Is Nothing Then
                                If Not (mycodedr Is Nothing) Then
                                    PartialPMDataset.SampleAttributeCode.Rows.Add( _
                                              copyrow(mycodedr, PartialPMDataset.SampleAttributeCode))
                                End If
                            End If
                        Next
                    End If


                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub
    ''' <summary>
    ''' Each status link is copied together with its MonitoringStatus lookup row, and both tables
    ''' are emptied again after the loop.
    ''' </summary>
    Public Shared Sub MM_MonitoringStatus_SampleEvent(ByVal SampleEventRow As SampleEventRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)
        Try
            'get the MM_MonitoringStatus_SampleEvent rows of this sample event
            Dim MM_MonitoringStatus_SampleEventRowArray() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = SampleEventRow.GetMM_MonitoringStatus_SampleEventRows()

            'loop through the rows and add them
            For Each dr As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In MM_MonitoringStatus_SampleEventRowArray

                'if the row is NOT already in the dataset then add it
                If PartialPELTALINDataset.MM_MonitoringStatus_SampleEvent.FindByMM_MonitoringStatus_GUIDMM_SampleEvent_GUID(dr.MM_MonitoringStatus_GUID, dr.MM_SampleEvent_GUID) Is Nothing Then

                    If Not (dr Is Nothing) Then
                        PartialPELTALINDataset.MM_MonitoringStatus_SampleEvent.Rows.Add( _
                                  copyrow(dr, PartialPELTALINDataset.MM_MonitoringStatus_SampleEvent))
                        MonitoringStatus(dr, PartialPELTALINDataset, PELTALINDataInstance)
                    End If
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Shared Sub MonitoringStatus(ByVal MM_MonitoringStatus_SampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)
        Try

            'need to find the particular monitoring status
            'if the lookup monitoringstatus is NOT already in the dataset the add it
            If PartialPELTALINDataset.MonitoringStatus.FindByMonitoringStatus_GUID(MM_MonitoringStatus_SampleEventRow.MM_MonitoringStatus_GUID) Is Nothing Then

                'grab the entire row for the monitoring status row out of the orig dataset
                Dim MonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow = PELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(MM_MonitoringStatus_SampleEventRow.MM_MonitoringStatus_GUID)
                If Not (MonitoringStatusRow Is Nothing) Then
                    PartialPELTALINDataset.MonitoringStatus.Rows.Add( _
                            copyrow(MonitoringStatusRow, PartialPELTALINDataset.MonitoringStatus))
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Follows the event's SampleEvent_Plot_GUID. A plot already copied adds nothing more, and a
    ''' GUID missing from the source MacroPlot table is skipped.
    ''' </summary>
    Public Shared Sub MacroPlot(ByVal SampleEventRow As SampleEventRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            If PartialPELTALINDataset.MacroPlot.FindByMacroPlot_GUID(SampleEventRow.SampleEvent_Plot_GUID) Is Nothing Then

                Dim MacroPlotRow As PELTALINDataSet.MacroPlotRow = PELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(SampleEventRow.SampleEvent_Plot_GUID)

                If Not (MacroPlotRow Is Nothing) Then
                    'add our MacroPlot row into the new set.
                    PartialPELTALINDataset.MacroPlot.Rows.Add( _
                            copyrow(MacroPlotRow, PartialPELTALINDataset.MacroPlot))
                    ' The registration unit added before the loop is found here by its key, so a
                    ' plot pointing at that unit does not add it a second time.
                    RegistrationUnit(MacroPlotRow, PartialPELTALINDataset, PELTALINDataInstance)
                    MM_ProjectUnit_MacroPlot(MacroPlotRow, PartialPELTALINDataset, PELTALINDataInstance)

                End If

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Shared Sub RegistrationUnit(ByVal MacroPlotRow As PELTALINDataSet.MacroPlotRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            'if the RegistrationUnit is not already in the dataset then add it
            If PartialPELTALINDataset.RegistrationUnit.FindByRegistrationUnit_GUID(MacroPlotRow.MacroPlot_RegistrationUnit_GUID) Is Nothing Then

                Dim RegistrationUnitRow As PELTALINDataSet.RegistrationUnitRow = PELTALINDataInstance.DataSet.RegistrationUnit.FindByRegistrationUnit_GUID(MacroPlotRow.MacroPlot_RegistrationUnit_GUID)

                'add a row to the table for this dataset
                If Not (RegistrationUnitRow Is Nothing) Then
                    PartialPELTALINDataset.RegistrationUnit.Rows.Add( _
                              copyrow(RegistrationUnitRow, PartialPELTALINDataset.RegistrationUnit))
                End If

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' The project unit row is taken from the link row's parent relation in the source set, not
    ''' from a separate lookup.
    ''' </summary>
    Public Shared Sub ProjectUnit(ByVal mm_ProjectUnit_MacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)

        Try
            'if the ProjectUnit is not already in the dataset then add it
            If PartialPELTALINDataset.ProjectUnit.FindByProjectUnit_GUID(mm_ProjectUnit_MacroPlotRow.ProjectUnitRow.ProjectUnit_GUID) Is Nothing Then

                'add a row to the table for this dataset

                If Not (mm_ProjectUnit_MacroPlotRow.ProjectUnitRow Is Nothing) Then
                    PartialPELTALINDataset.ProjectUnit.Rows.Add( _
                        copyrow(mm_ProjectUnit_MacroPlotRow.ProjectUnitRow, PartialPELTALINDataset.ProjectUnit))
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Each project unit link of the plot is copied once by its composite key, and then its project
    ''' unit is copied.
    ''' </summary>
    Public Shared Sub MM_ProjectUnit_MacroPlot(ByVal MacroPlotRow As PELTALINDataSet.MacroPlotRow, ByVal PartialPELTALINDataset As PELTALINDataSet, ByVal PELTALINDataInstance As PELTALINDataInstance)
        Try

            Dim MM_ProjectUnit_MacroPlotRowArray() As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = MacroPlotRow.GetMM_ProjectUnit_MacroPlotRows()

            'loop through the ProjectUnit_MacroPlot rows 
            For Each dr As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In MM_ProjectUnit_MacroPlotRowArray

                If PartialPELTALINDataset.MM_ProjectUnit_MacroPlot.FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(dr.MM_ProjectUnit_GUID, dr.MM_MacroPlot_GUID) Is Nothing Then
                    If Not (dr Is Nothing) Then
                        'Add the MM row
                        PartialPELTALINDataset.MM_ProjectUnit_MacroPlot.Rows.Add( _
                         copyrow(dr, PartialPELTALINDataset.MM_ProjectUnit_MacroPlot))
                        ProjectUnit(dr, PartialPELTALINDataset, PELTALINDataInstance)
                    End If
                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a detached row for myNewTable with values copied by column name. Column order may
    ''' differ, but every column of the source table must exist in the target. Target columns absent
    ''' from the source keep their defaults, and the caller must add the row. On error it logs and
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function copyrow(ByVal myrow As DataRow, ByVal myNewTable As DataTable) As DataRow
        Dim tmpDR As DataRow
        Try
            tmpDR = myNewTable.NewRow
            For Each col As DataColumn In myrow.Table.Columns
                tmpDR.Item(col.ColumnName) = myrow.Item(col.ColumnName)
            Next
            Return tmpDR
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Runs sp_columns for one table and appends one row per column to Schema_Def. The first Fill
    ''' also creates the columns of Schema_Def, which started empty. A name with no matching
    ''' database table adds no rows. The adapter opens and closes the connection itself.
    ''' </summary>
    Private Shared Sub AttachSchemaToDataSet(ByRef dsMyDataSet As DataSet, ByVal TableName As String, ByVal sqlconnection As SqlClient.SqlConnection)
        Try
            'declare variables
            Dim daMyDataAdapter As New SqlClient.SqlDataAdapter
            Dim scMyCommand As New SqlClient.SqlCommand

            'create the SQL command that will extract the schema of the table above
            scMyCommand.CommandText = "exec sp_columns @table_name = @TableName"
            scMyCommand.Parameters.AddWithValue("@TableName", TableName)

            'set the data adapters select command to the one we just created
            'specify the connection
            daMyDataAdapter.SelectCommand = scMyCommand
            daMyDataAdapter.SelectCommand.Connection = sqlconnection

            'fill the data table with the table schema info
            daMyDataAdapter.Fill(dsMyDataSet.Tables("Schema_Def"))

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub
    Private Shared Sub PrettyPrint(ByRef myDataSet As DataSet, ByVal sqlconnection As SqlClient.SqlConnection)
        Try

            Dim dtMyDataTable As DataTable
            Dim newcolumn As New DataColumn
            ' Schema_Def only has a NULLABLE column after AttachSchemaToDataSet has filled it from
            ' sp_columns, so this must run after that step. PKEY takes the same data type as
            ' NULLABLE.
            newcolumn.DataType = myDataSet.Tables("Schema_Def").Columns("NULLABLE").DataType
            newcolumn.AllowDBNull = True
            newcolumn.ColumnName = "PKEY"
            myDataSet.Tables("Schema_Def").Columns.Add(newcolumn)

            Dim dbaMyDataAdapter As New SqlClient.SqlDataAdapter
            Dim scMyCommand As New SqlClient.SqlCommand
            Dim i As Integer = myDataSet.Tables("Schema_Def").Rows.Count

            Do While i > 0
                i = i - 1
                Dim dr As DataRow
                dr = myDataSet.Tables("Schema_Def").Rows(i)
                'if the column isn't found, then delete it from the dataset
                If (myDataSet.Tables(CStr(dr("TABLE_NAME"))).Columns(CStr(dr("COLUMN_NAME")))) Is Nothing Then
                    dr.Delete()

                Else
                    ' sp_pkeys is called once per schema row, so a table with 10 exported columns
                    ' is queried 10 times. The same command and connection are reused, and the
                    ' parameter is cleared before each call.
                    dtMyDataTable = New DataTable
                    scMyCommand.CommandText = "exec sp_pkeys @table_name = @TableName"
                    scMyCommand.Parameters.Clear()
                    scMyCommand.Parameters.AddWithValue("@TableName", dr("Table_Name"))
                    dbaMyDataAdapter.SelectCommand = scMyCommand
                    dbaMyDataAdapter.SelectCommand.Connection = sqlconnection
                    dbaMyDataAdapter.Fill(dtMyDataTable)
                    For Each drRow As DataRow In dtMyDataTable.Rows
                        If drRow("COLUMN_NAME").Equals(dr("COLUMN_NAME")) Then
                            dr("PKEY") = True
                        End If
                    Next
                    ' PKEY stays DBNull unless a key column name matched, so every non-key column
                    ' ends up False rather than null.
                    If IsDBNull(dr("PKEY")) Then
                        dr("PKEY") = False
                    End If

                End If
            Loop

            'update the schema info; removing any deleted rows.
            myDataSet.Tables("Schema_Def").AcceptChanges()

            'remove qualifier, owner, data_type columns.
            myDataSet.Tables("Schema_Def").Columns.Remove("TABLE_QUALIFIER")
            myDataSet.Tables("Schema_Def").Columns.Remove("TABLE_OWNER")
            myDataSet.Tables("Schema_Def").Columns.Remove("DATA_TYPE")

            ' Each removed name must be present in the sp_columns result, since a missing one
            ' throws and the removals after it are skipped. TABLE_NAME, COLUMN_NAME, TYPE_NAME,
            ' PRECISION, NULLABLE, ORDINAL_POSITION and PKEY are what remain.
            myDataSet.Tables("Schema_Def").Columns.Remove("SCALE")
            myDataSet.Tables("Schema_Def").Columns.Remove("RADIX")
            myDataSet.Tables("Schema_Def").Columns.Remove("REMARKS")
            myDataSet.Tables("Schema_Def").Columns.Remove("COLUMN_DEF")
            myDataSet.Tables("Schema_Def").Columns.Remove("SQL_DATA_TYPE")
            myDataSet.Tables("Schema_Def").Columns.Remove("SQL_DATETIME_SUB")
            myDataSet.Tables("Schema_Def").Columns.Remove("CHAR_OCTET_LENGTH")
            myDataSet.Tables("Schema_Def").Columns.Remove("SS_DATA_TYPE")
            myDataSet.Tables("Schema_Def").Columns.Remove("LENGTH")
            myDataSet.Tables("Schema_Def").Columns.Remove("IS_NULLABLE")

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub

#End Region
End Class
