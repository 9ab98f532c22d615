Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Partial Public Class ImportData

#Region "Protocol File Methods"

#Region "Update Protocol Database"
  ''' <summary>
  ''' Merges every row of the import that is not already in the local protocol dataset, then saves
  ''' the whole dataset once. Returns True when at least one new method, sample attribute, method
  ''' attribute or protocol was added. New lookups, contacts, programs, projects, organizations,
  ''' references, codes, versions or links alone leave it False. dsImport is only read here.
  ''' </summary>
  Private Shared Function UpdateProtocolDatabase(ByRef dsImport As PELTALINExportImport, ByVal dataInstance As PELTALINDataAccess.IDataInstance) As Boolean

    'variable used to determine if new attributes were imported
    Dim blnNewAttributes As Boolean = False

    ' Any failure is logged and not rethrown. The caller only gets the flag back, so a failed
    ' import returns the same way as one that finished.
    Try
      'copy rows from the Imported PELTALINExportImport Dataset into the PELTALINDataset
      LogPerformanceTrace("Begin merging import protocol tables into existing protocol tables in memory.")

      '***************** Add New Look Up Data Types, Data Quality Levels, Units, and Shapes ************************
      Dim ds As PMDataSet = dataInstance.ProtocolDataInstance.DataSet

      'DataType
      '**update the DataType table, Look Up table of currently loaded guids
      Dim lutDTGuids = New HashSet(Of Guid)(From m In ds.LU_DataType Select m.LU_DataType_GUID)

      'import rows that are not already in the database
      Dim importLUDT = From m In dsImport.LU_DataType Where Not lutDTGuids.Contains(m.LU_DataType_GUID)

      ' CopyToDataTable throws on an empty sequence, so every block checks Any first. The query is
      ' deferred and runs once for Any and again for the copy. Nothing changes the tables between
      ' those two runs, so both see the same rows.
      If importLUDT.Any Then
        Dim lutDT As DataTable = importLUDT.CopyToDataTable
        ' SetAdded only works on an Unchanged row and throws otherwise. Marking the copies Added
        ' makes the save insert them, while rows already in ds keep their own state.
        For Each r As DataRow In lutDT.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ' Rows whose GUID is already stored were filtered out above, so Merge only appends. With
        ' preserveChanges False, an incoming row that matched a local primary key would overwrite
        ' that local row. MissingSchemaAction.Ignore drops import columns the local table lacks
        ' instead of adding them to its schema.
        ds.LU_DataType.Merge(lutDT, False, Data.MissingSchemaAction.Ignore)
      End If

      'DataLevel
      '**update the DataLevel table, Look Up table of currently loaded guids
      Dim lutDQLGuids = New HashSet(Of Guid)(From m In ds.LU_DataLevel Select m.LU_DataLevel_GUID)

      'import rows that are not already in the database
      Dim importLUDL = From m In dsImport.LU_DataLevel Where Not lutDQLGuids.Contains(m.LU_DataLevel_GUID)

      If importLUDL.Any Then
        Dim lutDL As DataTable = importLUDL.CopyToDataTable
        For Each r As DataRow In lutDL.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.LU_DataLevel.Merge(lutDL, False, Data.MissingSchemaAction.Ignore)
      End If

      'Unit
      '**update the Unit table, Look Up table of currently loaded guids
      Dim lutUnitGuids = New HashSet(Of Guid)(From m In ds.LU_Unit Select m.LU_Unit_GUID)

      'import rows that are not already in the database
      Dim importLUU = From m In dsImport.LU_Unit Where Not lutUnitGuids.Contains(m.LU_Unit_GUID)

      If importLUU.Any Then
        Dim lutU As DataTable = importLUU.CopyToDataTable
        For Each r As DataRow In lutU.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.LU_Unit.Merge(lutU, False, Data.MissingSchemaAction.Ignore)
      End If

      'Shape
      '**update the Shape table, Look Up table of currently loaded guids
      Dim lutSGuids = New HashSet(Of Guid)(From m In ds.LU_Shape Select m.LU_Shape_GUID)

      'import rows that are not already in the database
      Dim importLUS = From m In dsImport.LU_Shape Where Not lutSGuids.Contains(m.LU_Shape_GUID)

      If importLUS.Any Then
        Dim lutS As DataTable = importLUS.CopyToDataTable
        For Each r As DataRow In lutS.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.LU_Shape.Merge(lutS, False, Data.MissingSchemaAction.Ignore)
      End If

      '***************** Add New Methods and Assign to Protocol ************************

      'Method
      '**update the Method table
      Dim methodGuids = New HashSet(Of Guid)(From m In ds.Method.Distinct.AsEnumerable Select m.Method_GUID)
      Dim importMethod = From m In dsImport.Method.Distinct.AsEnumerable Where Not methodGuids.Contains(m.Method_GUID)

      ' Tables are merged parents first: lookups, then methods and attributes, then programs,
      ' projects and protocols, and each link, version or code table after the tables it refers
      ' to. Keep that order so any relation the dataset enforces finds the parent row already
      ' present.
      If importMethod.Any Then
        ' The flag is set before the merge and the save, so it stays True even if either of them
        ' later fails.
        blnNewAttributes = True
        Dim m As DataTable = importMethod.CopyToDataTable
        For Each r As DataRow In m.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Method.Merge(m, False, Data.MissingSchemaAction.Ignore)
      End If


      'SampleAttribute
      '**update the SampleAttribute table
      Dim sampleAttributeGuids = New HashSet(Of Guid)(From m In ds.SampleAttribute Select m.SampleAtt_GUID)
      Dim importSA = From m In dsImport.SampleAttribute Where Not sampleAttributeGuids.Contains(m.SampleAtt_GUID)

      If importSA.Any Then
        blnNewAttributes = True
        Dim lutSA As DataTable = importSA.CopyToDataTable
        For Each r As DataRow In lutSA.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.SampleAttribute.Merge(lutSA, False, Data.MissingSchemaAction.Ignore)
      End If

      'SampleAttributeCode
      '**update the SampleAttributeCode table
      Dim sampleAttributeCodeGuids = New HashSet(Of Guid)(From m In ds.SampleAttributeCode Select m.SampleAttributeCode_GUID)
      Dim importSAC = From m In dsImport.SampleAttributeCode Where Not sampleAttributeCodeGuids.Contains(m.SampleAttributeCode_GUID)

      If importSAC.Any Then
        Dim lutSAC As DataTable = importSAC.CopyToDataTable
        For Each r As DataRow In lutSAC.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.SampleAttributeCode.Merge(lutSAC, False, Data.MissingSchemaAction.Ignore)
      End If

      'MethodAttribute
      '**update the MethodAttribute table
      Dim methodAttributeGuids = New HashSet(Of Guid)(From m In ds.MethodAttribute Select m.MethodAtt_GUID)
      Dim importMA = From m In dsImport.MethodAttribute Where Not methodAttributeGuids.Contains(m.MethodAtt_GUID)

      If importMA.Any Then
        blnNewAttributes = True
        Dim lutMA As DataTable = importMA.CopyToDataTable
        For Each r As DataRow In lutMA.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MethodAttribute.Merge(lutMA, False, Data.MissingSchemaAction.Ignore)
      End If


      'LU_Contact
      '**update the LU_Contact table
      Dim contactGuids = New HashSet(Of Guid)(From m In ds.LU_Contact Select m.LU_Contact_GUID)
      Dim importLUC = From m In dsImport.LU_Contact Where Not contactGuids.Contains(m.LU_Contact_GUID)

      If importLUC.Any Then
        Dim lutC As DataTable = importLUC.CopyToDataTable
        For Each r As DataRow In lutC.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.LU_Contact.Merge(lutC, False, Data.MissingSchemaAction.Ignore)
      End If

      'Program
      '**update the Program table
      Dim programGuids = New HashSet(Of Guid)(From m In ds.Program Select m.Program_GUID)
      Dim importProg = From m In dsImport.Program Where Not programGuids.Contains(m.Program_GUID)

      If importProg.Any Then
        Dim prog As DataTable = importProg.CopyToDataTable
        For Each r As DataRow In prog.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Program.Merge(prog, False, Data.MissingSchemaAction.Ignore)
      End If


      'Project
      '**update the Project table
      Dim projectGuids = New HashSet(Of Guid)(From m In ds.Project Select m.Project_GUID)
      Dim importProj = From m In dsImport.Project Where Not projectGuids.Contains(m.Project_GUID)

      If importProj.Any Then
        Dim proj As DataTable = importProj.CopyToDataTable
        For Each r As DataRow In proj.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Project.Merge(proj, False, Data.MissingSchemaAction.Ignore)
      End If

      'Protocol
      '**update the Protocol table
      Dim protocolGuids = New HashSet(Of Guid)(From m In ds.Protocol Select m.Protocol_GUID)
      Dim importFP = From m In dsImport.Protocol Where Not protocolGuids.Contains(m.Protocol_GUID)

      If importFP.Any Then
        blnNewAttributes = True
        Dim proto As DataTable = importFP.CopyToDataTable
        For Each r As DataRow In proto.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Protocol.Merge(proto, False, Data.MissingSchemaAction.Ignore)
      End If

      'Get the ProjectProtocol Join rows from the import file that are not already in the db
      Dim importProjectProtocolList = From i In dsImport.MM_Project_Protocol Group Join peltalin In ds.MM_Project_Protocol _
                          On i.MM_Project_GUID Equals peltalin.MM_Project_GUID And _
                             i.MM_Protocol_GUID Equals peltalin.MM_Protocol_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i


      'Update the ProjectProtocol Join table if new rows were found
      If importProjectProtocolList.Any Then
        ' The join above keeps an import link only when no local row has both the same project
        ' GUID and the same protocol GUID. Example: with local (P1, A) and import (P1, A), (P1,
        ' B), only (P1, B) is added.
        Dim projectProtocolTable As DataTable = importProjectProtocolList.CopyToDataTable
        For Each r As DataRow In projectProtocolTable.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MM_Project_Protocol.Merge(projectProtocolTable, False, Data.MissingSchemaAction.Ignore)
      End If

      'ProtocolVersion
      '**update the ProtocolVersion table
      Dim importPV = From i In dsImport.ProtocolVersion Group Join peltalin In ds.ProtocolVersion _
                          On i.ProtocolVersion_GUID Equals peltalin.ProtocolVersion_GUID And _
                             i.ProtocolVersion_Protocol_GUID Equals peltalin.ProtocolVersion_Protocol_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i

      If importPV.Any Then
        ' A version counts as stored only when both its own GUID and its protocol GUID match a
        ' local row. The same version GUID under another protocol GUID is treated as new.
        Dim protoV As DataTable = importPV.CopyToDataTable
        For Each r As DataRow In protoV.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.ProtocolVersion.Merge(protoV, False, Data.MissingSchemaAction.Ignore)
      End If

      'Get the Method Protocol Join rows from the import file that are not already in the db
      Dim importProtoMethod = From i In dsImport.MM_Protocol_Method Group Join peltalin In ds.MM_Protocol_Method _
                          On i.MM_Protocol_GUID Equals peltalin.MM_Protocol_GUID And _
                             i.MM_Method_GUID Equals peltalin.MM_Method_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i


      'Update the ProtocolMethod Join table if new rows were found
      If importProtoMethod.Any Then
        ' Same two-key rule as the project links: a protocol-method pair is new unless both GUIDs
        ' match one local row.
        Dim protoMethodTable As DataTable = importProtoMethod.CopyToDataTable
        For Each r As DataRow In protoMethodTable.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MM_Protocol_Method.Merge(protoMethodTable, False, Data.MissingSchemaAction.Ignore)
      End If

      '***************** Add New Sites, Organizations, ReferencesWebsites, Books, and Journals and Assign to Organization(sample), Individuals, and Parameter ************************

      'OrganizationGroup
      '**update the OrganizationGroup table
      Dim organizationGroupGuids = New HashSet(Of Guid)(From m In ds.OrganizationGroup Select m.OrganizationGroup_GUID)
      ' Organization groups are merged before organizations, and organizations before their method
      ' links.
      Dim importOG = From m In dsImport.OrganizationGroup Where Not organizationGroupGuids.Contains(m.OrganizationGroup_GUID)

      If importOG.Any Then
        Dim org As DataTable = importOG.CopyToDataTable
        For Each r As DataRow In org.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.OrganizationGroup.Merge(org, False, Data.MissingSchemaAction.Ignore)
      End If

      'Organization
      '**update the Organization table
      Dim organizationGuids = New HashSet(Of Guid)(From m In ds.Organization Select m.Organization_GUID)
      Dim importO = From m In dsImport.Organization Where Not organizationGuids.Contains(m.Organization_GUID)

      If importO.Any Then
        Dim org As DataTable = importO.CopyToDataTable
        For Each r As DataRow In org.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Organization.Merge(org, False, Data.MissingSchemaAction.Ignore)
      End If

      'Get the Organization Method Join rows from the import file that are not already in the db
      Dim importOrgMethod = From i In dsImport.MM_Organization_Method Group Join peltalin In ds.MM_Organization_Method _
                          On i.MM_Organization_GUID Equals peltalin.MM_Organization_GUID And _
                             i.MM_Method_GUID Equals peltalin.MM_Method_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i


      'Update the OrganizationMethod Join table if new rows were found
      If importOrgMethod.Any Then
        ' Matched on organization GUID plus method GUID, so a known organization gains only the
        ' method links it does not yet have.
        Dim orgMethodTable As DataTable = importOrgMethod.CopyToDataTable
        For Each r As DataRow In orgMethodTable.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MM_Organization_Method.Merge(orgMethodTable, False, Data.MissingSchemaAction.Ignore)
      End If

      'ReferenceWebsite
      '**update the ReferenceWebsite table
      Dim referenceWebSiteGuids = New HashSet(Of Guid)(From m In ds.Reference_WebSite Select m.WebSite_GUID)
      Dim importRWS = From m In dsImport.Reference_WebSite Where Not referenceWebSiteGuids.Contains(m.WebSite_GUID)

      If importRWS.Any Then
        Dim refWebsite As DataTable = importRWS.CopyToDataTable
        For Each r As DataRow In refWebsite.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Reference_WebSite.Merge(refWebsite, False, Data.MissingSchemaAction.Ignore)
      End If

      'ReferenceJournal
      '**update the ReferenceJournal table
      Dim referenceJournalGuids = New HashSet(Of Guid)(From m In ds.Reference_Journal Select m.Journal_GUID)
      Dim importRJ = From m In dsImport.Reference_Journal Where Not referenceJournalGuids.Contains(m.Journal_GUID)

      If importRJ.Any Then
        Dim refJournal As DataTable = importRJ.CopyToDataTable
        For Each r As DataRow In refJournal.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Reference_Journal.Merge(refJournal, False, Data.MissingSchemaAction.Ignore)
      End If

      'ReferenceBook
      '**update the ReferenceBook table
      Dim referenceBookGuids = New HashSet(Of Guid)(From m In ds.Reference_Book Select m.Book_GUID)
      Dim importRB = From m In dsImport.Reference_Book Where Not referenceBookGuids.Contains(m.Book_GUID)

      If importRB.Any Then
        Dim refBook As DataTable = importRB.CopyToDataTable
        For Each r As DataRow In refBook.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.Reference_Book.Merge(refBook, False, Data.MissingSchemaAction.Ignore)
      End If


      'Get the Method Reference Join rows from the import file that are not already in the db
      Dim importMethodReference = From i In dsImport.MM_Method_Reference Group Join peltalin In ds.MM_Method_Reference _
                          On i.MM_Method_GUID Equals peltalin.MM_Method_GUID And _
                             i.MM_Reference_GUID Equals peltalin.MM_Reference_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i

      'Update the MethodReference Join table if new rows were found
      If importMethodReference.Any Then
        ' Matched on method GUID plus reference GUID. A reference GUID can belong to a website,
        ' journal or book, and all three tables are merged before this step.
        Dim methodReferenceTable As DataTable = importMethodReference.CopyToDataTable
        For Each r As DataRow In methodReferenceTable.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MM_Method_Reference.Merge(methodReferenceTable, False, Data.MissingSchemaAction.Ignore)
      End If

      'MethodVersion
      '**update the MethodVersion table
      Dim importMV = From i In dsImport.MethodVersion Group Join peltalin In ds.MethodVersion _
                          On i.MethodVersion_GUID Equals peltalin.MethodVersion_GUID And _
                             i.MethodVersion_Method_GUID Equals peltalin.MethodVersion_Method_GUID Into Group _
                         From p In Group.DefaultIfEmpty Where p Is Nothing Select i

      If importMV.Any Then
        ' Method versions follow the protocol version rule, matched on version GUID plus method
        ' GUID.
        Dim protoV As DataTable = importMV.CopyToDataTable
        For Each r As DataRow In protoV.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MethodVersion.Merge(protoV, False, Data.MissingSchemaAction.Ignore)
      End If

      'MethodAttributeCode
      '**update the MethodAttributeCode table
      Dim methodAttributeCodeGuids = New HashSet(Of Guid)(From m In ds.MethodAttributeCode Select m.MethodAttributeCode_GUID)
      Dim importMAC = From m In dsImport.MethodAttributeCode Where Not methodAttributeCodeGuids.Contains(m.MethodAttributeCode_GUID)

      If importMAC.Any Then
        Dim lutMAC As DataTable = importMAC.CopyToDataTable
        For Each r As DataRow In lutMAC.Rows
          'For each added row that will be imported set Added state so existing rows not changed
          r.SetAdded()
        Next
        ds.MethodAttributeCode.Merge(lutMAC, False, Data.MissingSchemaAction.Ignore)
      End If

      LogPerformanceTrace("Finished merging import protocol tables into existing protocol tables in memory.")

      LogPerformanceTrace("Begin writing updated protocol tables to DB.")
      ' All tables are written in this one call, after every merge. If any merge step throws, this
      ' call is skipped and this import writes nothing.
      dataInstance.ProtocolDataInstance.UpdateEntireDataset()
      LogPerformanceTrace("Finished writing updated protocol tables to DB.")

    Catch ex As Exception
      LogExceptionInFormNew(ex, False)
      ' Rows merged before the failure stay in ds in memory with Added state. The flag may already
      ' be True even though nothing was saved.
      Return blnNewAttributes
    End Try

    Return blnNewAttributes
  End Function
#End Region

#End Region

End Class
