' Brings protocol-manager data from an exported XML file into an in-memory typed dataset, and
' separately merges an administration-unit dataset into a data instance and writes it out.
' ImportPMDFile asks the user for a file, checks its schema version and gets confirmation, then
' turns off constraint enforcement. It then either copies every file table through Import_Table,
' or first trims the file with FilterDataSet and imports the tables in a fixed order.
' FilterDataSet removes non-production methods and protocols; the Delete_ and Clean_ helpers
' delete child rows before parents and sweep link and lookup rows left without partners. Most
' helpers catch and log their own exceptions, so a failure in one step lets later steps run.
Option Strict On
Imports System.Text
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities
Imports System.IO
Imports PELTALIN.ErrorModule
Imports System.Windows.Forms

Public Module Import_Helpers

    ''' <summary>
    ''' Copies each row of iTable into the same-named table of the target dataset, matching rows on
    ''' iTable's primary-key Guid columns. A single match is overwritten only when
    ''' OverWriteExistingRows is True; any other count of matches adds a new row. An exception is
    ''' logged and ends the copy, and rows already copied stay in the target table.
    ''' </summary>
    Private Sub Import_Table(ByVal iTable As DataTable, ByVal ProtocolManagerDataSet As PMDataSet, ByVal OverWriteExistingRows As Boolean)
        Try
            ' The target table is looked up by the incoming table's name, so the file and the
            ' typed dataset must use the same table names.
            Dim ExistingTable As DataTable = ProtocolManagerDataSet.Tables(iTable.TableName)

            ' The copy loops below read every target column by name from the incoming row. For
            ' these tables the integer ID columns may be absent from the file, so they are added
            ' here when missing and read back as DBNull. Without them LookupRow(col.ColumnName)
            ' would throw for the missing name.
            If iTable.TableName.Equals("Method") Then
                If Not iTable.Columns.Contains("Method_ID") Then iTable.Columns.Add("Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MethodAttribute") Then
                If Not iTable.Columns.Contains("MethodAtt_ID") Then iTable.Columns.Add("MethodAtt_ID", GetType(Integer))
                If Not iTable.Columns.Contains("MethodAtt_Method_ID") Then iTable.Columns.Add("MethodAtt_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MethodAttributeCode") Then
                If Not iTable.Columns.Contains("MethodAttributeCode_MethodAttribute_ID") Then iTable.Columns.Add("MethodAttributeCode_MethodAttribute_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MethodVersion") Then
                If Not iTable.Columns.Contains("MethodVersion_Method_ID") Then iTable.Columns.Add("MethodVersion_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MM_Method_Reference") Then
                If Not iTable.Columns.Contains("MM_Method_ID") Then iTable.Columns.Add("MM_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MM_Organization_Method") Then
                If Not iTable.Columns.Contains("MM_Method_ID") Then iTable.Columns.Add("MM_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("MM_Protocol_Method") Then
                If Not iTable.Columns.Contains("MM_Method_ID") Then iTable.Columns.Add("MM_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("SampleAttribute") Then
                If Not iTable.Columns.Contains("SampleAtt_ID") Then iTable.Columns.Add("SampleAtt_ID", GetType(Integer))
                If Not iTable.Columns.Contains("SampleAtt_Method_ID") Then iTable.Columns.Add("SampleAtt_Method_ID", GetType(Integer))
            End If
            If iTable.TableName.Equals("SampleAttributeCode") Then
                If Not iTable.Columns.Contains("SampleAttributeCode_SampleAttribute_ID") Then iTable.Columns.Add("SampleAttributeCode_SampleAttribute_ID", GetType(Integer))
            End If

            ' For each incoming row, one condition per primary-key column is joined with AND,
            ' giving "(k1) AND (k2)" for a two-column key. Each key value is cast to Guid, so key
            ' columns must hold Guids. With no primary key the filter stays empty and the view
            ' covers every current row of the target table.
            For Each LookupRow As DataRow In iTable.Rows

                Dim FilterString As New StringBuilder
                For Each KeyItem As DataColumn In iTable.PrimaryKey
                    If FilterString.Length > 0 Then
                        FilterString.Append(" AND ")
                    End If
                    FilterString.Append("(")
                    FilterString.Append(GetFilterStringByGuid(KeyItem.ColumnName, CType(LookupRow(KeyItem), Guid)))
                    FilterString.Append(")")
                Next

                ' CurrentRows leaves out rows already marked deleted, so a deleted target row
                ' never counts as a match and its key is added again as a new row.
                Dim LookupView As New DataView(ExistingTable, FilterString.ToString, "", DataViewRowState.CurrentRows)
                Try
                    ' Only an exact count of 1 counts as a match. Zero matches, or two or more
                    ' from a partial key, fall to Case Else and add a row.
                    Select Case LookupView.Count
                        Case 1
                            If OverWriteExistingRows = True Then
                                For Each cLookupCol As DataColumn In ExistingTable.Columns
                                    ' A column is skipped when its name appears anywhere in the
                                    ' filter text, which keeps the key columns unchanged. Because
                                    ' this is a substring test, a column whose name is contained
                                    ' in a key column's name is also left untouched.
                                    If Not FilterString.ToString.Contains(cLookupCol.ColumnName) Then
                                        LookupView(0)(cLookupCol.ColumnName) = LookupRow(cLookupCol.ColumnName)
                                    End If
                                Next
                            End If
                        Case Else
                            ' The new row is filled from the target's column list, so every target
                            ' column must exist in the source row; the ID columns added above
                            ' cover the known gaps.
                            Dim NewRow As DataRow = ExistingTable.NewRow
                            For Each col As DataColumn In ExistingTable.Columns
                                NewRow(col.ColumnName) = LookupRow(col.ColumnName)
                            Next
                            ExistingTable.Rows.Add(NewRow)
                    End Select
                Finally
                    ' The view is disposed after each row, whether or not the copy threw, because
                    ' a new one is built for every incoming row.
                    If Not LookupView Is Nothing Then LookupView.Dispose()
                End Try
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub ImportAdminUnitTables(ByVal iTable As DataTable, ByVal PELTALINDataset As PELTALINDataSet, ByVal ImportDataSet As DataSet)
        Try
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a method and all its dependents child-first: each method attribute with its codes,
    ''' each sample attribute with its codes, the protocol links, the reference links and unused
    ''' references, the versions, and finally the method row. If the GUID is not in the table, the
    ''' lookup gives Nothing, the first GetChildRows call throws, the exception is logged, and
    ''' nothing is deleted.
    ''' </summary>
    Private Sub Delete_Method(ByVal MethodGUID As Guid, ByVal DataSet As PMDataSet)
        Try
            Dim MethodRow As MethodRow = DataSet.Method.FindByMethod_GUID(MethodGUID)
            ' GetChildRows returns an array copy, so deleting each child inside the loop does not
            ' disturb the iteration.
            For Each MethodAttRow As DataRow In MethodRow.GetChildRows("Method_Method_Attribute_FK1")
                Delete_Method_Attribute(CType(MethodAttRow, MethodAttributeRow), DataSet)
            Next
            For Each SampleAttRow As DataRow In MethodRow.GetChildRows("Method_Sample_Attribute_FK1")
                Delete_Sample_Attribute(CType(SampleAttRow, SampleAttributeRow), DataSet)
            Next
            Delete_MM_Method_Protocol_GUIDs(MethodGUID, DataSet)
            Delete_References(MethodGUID, DataSet)
            Delete_MethodVersion(MethodGUID, DataSet)

            ' The method row is looked up again and deleted last, after everything that points at
            ' it has been marked deleted.
            DataSet.Method.FindByMethod_GUID(MethodGUID).Delete()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every version row of the given method. The view's default row-state filter drops
    ''' each row as soon as it is deleted, so always deleting item 0 drains the view; with three
    ''' versions the count goes 3, 2, 1, 0.
    ''' </summary>
    Private Sub Delete_MethodVersion(ByVal MethodGUID As Guid, ByVal DataSet As PMDataSet)
        Try
            Dim MethodVersionFilterView As New DataView
            MethodVersionFilterView.Table = DataSet.MethodVersion
            MethodVersionFilterView.RowFilter = GetFilterStringByGuid(DataSet.MethodVersion.MethodVersion_Method_GUIDColumn.ColumnName, MethodGUID)
            While MethodVersionFilterView.Count > 0
                MethodVersionFilterView.Item(0).Delete()
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Attribute codes are deleted before their attribute, so no code row is left pointing at a
    ''' deleted parent.
    ''' </summary>
    Private Sub Delete_Method_Attribute(ByVal methodAttRow As MethodAttributeRow, ByVal DataSet As PMDataSet)
        Try
            For Each MethodAttcodeRow As DataRow In methodAttRow.GetChildRows("MethodAttribute_MethodAttributeCode_FK1")
                Delete_Method_Attribute_Code(CType(MethodAttcodeRow, MethodAttributeCodeRow), DataSet)
            Next
            methodAttRow.Delete()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub Delete_Method_Attribute_Code(ByVal methodattcoderow As MethodAttributeCodeRow, ByVal DataSet As PMDataSet)
        Try
            methodattcoderow.Delete()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Delete_Method_Attribute for sample attributes: codes first, then the attribute row.
    ''' </summary>
    Private Sub Delete_Sample_Attribute(ByVal Sampleattrow As SampleAttributeRow, ByVal DataSet As PMDataSet)
        Try
            For Each SampleattcodeRow As DataRow In Sampleattrow.GetChildRows("SampleAttribute_SampleAttributeCode_FK1")
                Delete_Sample_Attribute_Code(CType(SampleattcodeRow, SampleAttributeCodeRow), DataSet)
            Next
            Sampleattrow.Delete()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub Delete_Sample_Attribute_Code(ByVal SampleAttcoderow As SampleAttributeCodeRow, ByVal DataSet As PMDataSet)
        Try
            SampleAttcoderow.Delete()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the link rows between this method and its protocols are removed; the protocol rows stay
    ''' and are handled later by FilterDataSet.
    ''' </summary>
    Private Sub Delete_MM_Method_Protocol_GUIDs(ByVal MethodGUID As Guid, ByVal DataSet As PMDataSet)
        Try
            Dim filterv As New DataView

            'Deletes the method's rows in MM_Protocol_Method
            filterv.Table = DataSet.MM_Protocol_Method
            filterv.RowFilter = GetFilterStringByGuid(DataSet.MM_Protocol_Method.MM_Method_GUIDColumn.ColumnName, MethodGUID)
            While filterv.Count > 0
                filterv.Item(0).Delete()
            End While

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' First removes this method's reference link rows. It then collects the reference GUIDs named
    ''' by the link rows still in the table and clears the book, journal and website reference
    ''' tables against that list. All three tables use the same drain-the-view loop.
    ''' </summary>
    Private Sub Delete_References(ByVal MethodGUID As Guid, ByVal DataSet As PMDataSet)
        Try
            Dim filterv As New DataView

            'Deletes the RefGUIDS in the Method
            filterv.Table = DataSet.MM_Method_Reference
            filterv.RowFilter = GetFilterStringByGuid(DataSet.MM_Method_Reference.MM_Method_GUIDColumn.ColumnName, MethodGUID)
            While filterv.Count > 0
                filterv.Item(0).Delete()
            End While

            'Collect the Reference GUID's still cited by the remaining methods; the others are deleted below
            Dim RefGUID As New List(Of Guid)
            For Each row As PMDataSet.MM_Method_ReferenceRow In DataSet.MM_Method_Reference
                RefGUID.Add(row.MM_Reference_GUID)
            Next

            'Deletes the rows in the Table Reference_Book 
            Dim bookFilterv As New DataView
            ' The third argument True is passed for each reference table here, whereas
            ' FilterDataSet passes False and wraps the result in NOT itself.
            bookFilterv.Table = DataSet.Reference_Book
            bookFilterv.RowFilter = GetFilterStringByGuids(DataSet.Reference_Book.Book_GUIDColumn.ColumnName, RefGUID, True)
            While bookFilterv.Count > 0
                bookFilterv.Item(0).Delete()
            End While
            'Deletes the rows in Reference_Journal 
            Dim journalFilterv As New DataView
            journalFilterv.Table = DataSet.Reference_Journal
            journalFilterv.RowFilter = GetFilterStringByGuids(DataSet.Reference_Journal.Journal_GUIDColumn.ColumnName, RefGUID, True)
            While journalFilterv.Count > 0
                journalFilterv.Item(0).Delete()
            End While
            'Deletes the rows in Reference_WebSite
            Dim webSiteFilterv As New DataView
            webSiteFilterv.Table = DataSet.Reference_WebSite
            webSiteFilterv.RowFilter = GetFilterStringByGuids(DataSet.Reference_WebSite.WebSite_GUIDColumn.ColumnName, RefGUID, True)
            While webSiteFilterv.Count > 0
                webSiteFilterv.Item(0).Delete()
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes link rows whose parent method, reached through the Method_MM_Organization_Method_FK1
    ''' relation, no longer exists. The index walks from the last row down, so deleting a newly
    ''' added row, which removes it from the collection outright, does not shift the rows not yet
    ''' visited.
    ''' </summary>
    Private Sub Clean_MM_Organization_Method(ByVal DataSet As PMDataSet)
        Try
            Dim RowCount As Integer = DataSet.Tables(DataSet.MM_Organization_Method.TableName).Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As MM_Organization_MethodRow = CType(DataSet.Tables(DataSet.MM_Organization_Method.TableName).Rows(RowCount), MM_Organization_MethodRow)
                If row.GetParentRow("Method_MM_Organization_Method_FK1") Is Nothing Then
                    row.Delete()
                End If
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes organization rows that have no child rows in any of the table's child relations. An
    ''' organization with two method links is kept; one with no children in any relation is deleted.
    ''' The group sweep runs afterwards against the state these deletions leave.
    ''' </summary>
    Private Sub Clean_Organization(ByVal DataSet As PMDataSet)
        Try
            Dim RowCount As Integer = DataSet.Tables(DataSet.Organization.TableName).Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As OrganizationRow = CType(DataSet.Tables(DataSet.Organization.TableName).Rows(RowCount), OrganizationRow)
                ' Starts as True and becomes False as soon as any one child relation returns a
                ' row; the loop still checks the remaining relations.
                Dim NoChildRows As Boolean = True
                For Each rel As DataRelation In DataSet.Tables(DataSet.Organization.TableName).ChildRelations
                    If row.GetChildRows(rel).Length > 0 Then
                        NoChildRows = False
                    End If
                Next
                If NoChildRows Then
                    row.Delete()
                End If
            End While
            'This will clean up the contents of the Organization table
            Clean_OrganizationGroup(DataSet)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same sweep as Clean_Organization applied to the group table: a group is deleted only when
    ''' every one of its child relations returns no rows.
    ''' </summary>
    Private Sub Clean_OrganizationGroup(ByVal DataSet As PMDataSet)
        Try
            Dim RowCount As Integer = DataSet.Tables(DataSet.OrganizationGroup.TableName).Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As OrganizationGroupRow = CType(DataSet.Tables(DataSet.OrganizationGroup.TableName).Rows(RowCount), OrganizationGroupRow)
                Dim NoChildRows As Boolean = True
                For Each rel As DataRelation In DataSet.Tables(DataSet.OrganizationGroup.TableName).ChildRelations
                    If row.GetChildRows(rel).Length > 0 Then
                        NoChildRows = False
                    End If
                Next
                If NoChildRows Then
                    row.Delete()
                End If
            End While
            'This will clean up the contents of the OrganizationGroup table
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a lookup row only when it has neither child rows nor parent rows in any relation of
    ''' its table. A row linked in either direction is kept, and a table with no relations loses
    ''' every row.
    ''' </summary>
    Private Sub Clean_LU_Table(ByVal Table As DataTable)
        Try
            Dim RowCount As Integer = Table.Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As DataRow = Table.Rows(RowCount)

                Dim NoRows As Boolean = True
                For Each rel As DataRelation In Table.ChildRelations
                    If row.GetChildRows(rel).Length > 0 Then
                        NoRows = False
                    End If
                Next
                For Each rel As DataRelation In Table.ParentRelations
                    If row.GetParentRows(rel).Length > 0 Then
                        NoRows = False
                    End If
                Next
                If NoRows Then
                    row.Delete()
                End If
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a protocol-method link row when either its method GUID or its protocol GUID no
    ''' longer finds a row by primary key. The index counts down because deletions can remove rows
    ''' from the collection.
    ''' </summary>
    Private Sub Clean_MM_Protocol_Method(ByVal DataSet As PMDataSet)
        Try
            Dim RowCount As Integer = DataSet.Tables(DataSet.MM_Protocol_Method.TableName).Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As MM_Protocol_MethodRow = CType(DataSet.Tables(DataSet.MM_Protocol_Method.TableName).Rows(RowCount), MM_Protocol_MethodRow)
                If DataSet.Method.FindByMethod_GUID(row.MM_Method_GUID) Is Nothing Then
                    row.Delete()
                ElseIf DataSet.Protocol.FindByProtocol_GUID(row.MM_Protocol_GUID) Is Nothing Then
                    row.Delete()
                End If
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as Clean_MM_Protocol_Method for project-protocol links: the row goes if its
    ''' project or its protocol no longer resolves.
    ''' </summary>
    Private Sub Clean_MM_Project_Protocol(ByVal DataSet As PMDataSet)
        Try
            Dim RowCount As Integer = DataSet.Tables(DataSet.MM_Project_Protocol.TableName).Rows.Count
            While RowCount > 0
                RowCount -= 1
                Dim row As MM_Project_ProtocolRow = CType(DataSet.Tables(DataSet.MM_Project_Protocol.TableName).Rows(RowCount), MM_Project_ProtocolRow)
                If DataSet.Project.FindByProject_GUID(row.MM_Project_GUID) Is Nothing Then
                    row.Delete()
                ElseIf DataSet.Protocol.FindByProtocol_GUID(row.MM_Protocol_GUID) Is Nothing Then
                    row.Delete()
                End If
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a trimmed copy of the file data and leaves ExistingProtocolManagerdataset unchanged;
    ''' that dataset is read only for column names and GUID lookups. Development methods are removed
    ''' together with every protocol that uses them, then development protocols, their versions and
    ''' links, then projects and programs no longer tied to a protocol, then orphaned organization
    ''' and lookup rows. Remaining protocols are reported as already present or new. On an exception
    ''' the function logs it and returns Nothing.
    ''' </summary>
    Private Function FilterDataSet(ByVal PMDataSet As DataSet, ByVal ExistingProtocolManagerdataset As PMDataSet, ByRef DisplayString As String, ByRef importedprotocols As String) As DataSet
        Dim DevelopmentString As New StringBuilder
        Dim exists As New StringBuilder
        Dim [New] As New StringBuilder

        Try
            'Create A Protocol Manager DataSet From the XML
            Dim mydataset As New PMDataSet
            ' Merging into a new typed dataset gives the untyped file tables the typed rows, Find
            ' methods and relations that the helpers below depend on.
            mydataset.Merge(PMDataSet)


            'Find Development Methods
            Dim FilterView As New DataView
            FilterView.Table = mydataset.Tables(mydataset.Method.TableName)
            ' Rows whose Production value is null do not satisfy "= FALSE" in a row filter, so
            ' only methods explicitly marked non-production are collected.
            FilterView.RowFilter = mydataset.Method.Method_ProductionColumn.ColumnName & " = FALSE"
            Dim DevelopmentMethodGUIDs As New List(Of Guid)
            For Each Row As DataRowView In FilterView
                DevelopmentMethodGUIDs.Add(CType(Row.Row, MethodRow).Method_GUID)
            Next

            'Find Development Protocols
            FilterView = New DataView
            FilterView.Table = mydataset.Tables(mydataset.Protocol.TableName)
            ' The protocol GUIDs come from MM_Protocol_Method through
            ' RelationshipTools.GetRelatedGUIDs, given the development method GUIDs. The view then
            ' shows only those protocols.
            FilterView.RowFilter = GetFilterStringByGuids(mydataset.Protocol.Protocol_GUIDColumn.ColumnName, Utilities.RelationshipTools.GetRelatedGUIDs(mydataset.Tables(mydataset.MM_Protocol_Method.TableName), mydataset.MM_Protocol_Method.MM_Method_GUIDColumn.ColumnName, DevelopmentMethodGUIDs, mydataset.MM_Protocol_Method.MM_Protocol_GUIDColumn.ColumnName, Utilities.RelationshipTools.VennArgVar.Right), False)
            ' Each protocol in the view has its name appended and is then deleted, which drops it
            ' from the view; protocols "A" and "B" leave DevelopmentString as "A, B".
            While FilterView.Count > 0
                If DevelopmentString.Length <> 0 Then
                    DevelopmentString.Append(", ")
                End If
                DevelopmentString.Append(FilterView.Item(0).Row.Item(ExistingProtocolManagerdataset.Protocol.Protocol_NameColumn.ColumnName).ToString)
                FilterView.Item(0).Delete()
            End While

            'Delete Development Protocols
            FilterView = New DataView
            FilterView.Table = mydataset.Tables(mydataset.Protocol.TableName)
            ' Protocols flagged as non-production form a second group; their GUIDs are gathered
            ' before any row is deleted so the version and link loops below can test them.
            FilterView.RowFilter = mydataset.Protocol.Protocol_ProductionColumn.ColumnName & " = false"
            Dim DevelopmentProtocolGUIDs As New List(Of Guid)
            For Each Row As DataRowView In FilterView
                DevelopmentProtocolGUIDs.Add(CType(Row.Row, ProtocolRow).Protocol_GUID)
            Next
            ' The index counts down from the last version row so that deletions do not shift rows
            ' still to be checked.
            For cVersions As Integer = mydataset.Tables(mydataset.ProtocolVersion.TableName).Rows.Count - 1 To 0 Step -1
                Dim TempVersion As PMDataSet.ProtocolVersionRow = CType(mydataset.Tables(mydataset.ProtocolVersion.TableName).Rows(cVersions), PMDataSet.ProtocolVersionRow)
                If DevelopmentProtocolGUIDs.Contains(TempVersion.ProtocolVersion_Protocol_GUID) Then
                    TempVersion.Delete()
                End If
            Next
            ' Development methods are removed only after the protocols that used them, so their
            ' names were already captured above.
            For Each MethodGUID As Guid In DevelopmentMethodGUIDs
                Delete_Method(MethodGUID, mydataset)
            Next

            'Delete Orphaned MM Tables (Project and Protocol versions that have had their parents deleted)
            'Do Protocol First
            Clean_MM_Protocol_Method(mydataset)
            ' Projects linked to protocols removed above lose those link rows here.
            Clean_MM_Project_Protocol(mydataset)

            ' Project links of the non-production protocols are removed before those protocols
            ' themselves, while their GUIDs are still in DevelopmentProtocolGUIDs.
            For cProject_Protocol As Integer = mydataset.Tables(mydataset.MM_Project_Protocol.TableName).Rows.Count - 1 To 0 Step -1
                Dim Row As PMDataSet.MM_Project_ProtocolRow = CType(mydataset.Tables(mydataset.MM_Project_Protocol.TableName).Rows(cProject_Protocol), PMDataSet.MM_Project_ProtocolRow)
                If DevelopmentProtocolGUIDs.Contains(Row.MM_Protocol_GUID) Then
                    Row.Delete()
                End If
            Next

            'Delete Remaining Protocols 
            While FilterView.Count > 0
                ' FilterView is still the Production = false view built above, so this loop
                ' appends each remaining non-production protocol's name to the same list and
                ' deletes the row. The report lists protocols reached through development methods
                ' first, then non-production protocols.
                If DevelopmentString.Length <> 0 Then
                    DevelopmentString.Append(", ")
                End If
                DevelopmentString.Append(FilterView.Item(0).Row("Protocol_Name").ToString)
                FilterView.Item(0).Delete()
            End While
            ' Any version whose protocol no longer resolves is removed, which covers protocols
            ' deleted in both passes.
            For cVersions As Integer = mydataset.Tables(mydataset.ProtocolVersion.TableName).Rows.Count - 1 To 0 Step -1
                Dim TempVersion As PMDataSet.ProtocolVersionRow = CType(mydataset.Tables(mydataset.ProtocolVersion.TableName).Rows(cVersions), PMDataSet.ProtocolVersionRow)
                If mydataset.Protocol.FindByProtocol_GUID(TempVersion.ProtocolVersion_Protocol_GUID) Is Nothing Then
                    TempVersion.Delete()
                End If
            Next

            'Delete Orphaned MM Tables (Project and Protocol versions that have had their parents deleted)
            'Do Protocol First
            Clean_MM_Protocol_Method(mydataset)
            ' A second cleanup is needed because more protocols were deleted after the first one.
            Clean_MM_Project_Protocol(mydataset)

            ' The project GUIDs still named by a project-protocol link decide which projects
            ' survive.
            Dim ProjectGUIDs As New List(Of Guid)
            For Each Row As PMDataSet.MM_Project_ProtocolRow In mydataset.Tables(mydataset.MM_Project_Protocol.TableName).Rows
                ProjectGUIDs.Add(Row.MM_Project_GUID)
            Next

            'Delete projects not tied to imported protocols
            FilterView = New DataView
            FilterView.Table = mydataset.Tables(mydataset.Project.TableName)
            ' NOT around the GUID list keeps listed projects and deletes every project missing
            ' from it.
            FilterView.RowFilter = "NOT ( " & GetFilterStringByGuids(mydataset.Project.Project_GUIDColumn.ColumnName, ProjectGUIDs, False) & ")"
            While FilterView.Count > 0
                FilterView.Item(0).Delete()
            End While

            'Do Protocol First
            Clean_MM_Protocol_Method(mydataset)
            ' Link rows pointing at projects deleted just above are cleared before programs are
            ' checked.
            Clean_MM_Project_Protocol(mydataset)

            Dim ProgramGUIDs As New List(Of Guid)
            ' Each remaining project's program GUID is appended to ProjectGUIDs, which already
            ' holds the project GUIDs; the program filter below uses that combined list.
            For Each Row As PMDataSet.ProjectRow In mydataset.Tables(mydataset.Project.TableName).Rows
                ProjectGUIDs.Add(Row.Project_Program_GUID)
            Next

            'Delete programs not tied to imported projects
            FilterView = New DataView
            FilterView.Table = mydataset.Tables(mydataset.Program.TableName)
            ' Programs absent from the combined list are deleted with the same NOT form used for
            ' projects.
            FilterView.RowFilter = "NOT (" & GetFilterStringByGuids(mydataset.Program.Program_GUIDColumn.ToString, ProjectGUIDs, False) & ")"
            While FilterView.Count > 0
                FilterView.Item(0).Delete()
            End While

            'Clean up the Organization Group Tables
            Clean_MM_Organization_Method(mydataset)
            Clean_Organization(mydataset)

            'Clean up Lu_Tables
            Clean_LU_Table(mydataset.LU_Contact)
            ' Each lookup table is swept after the tables that reference it were trimmed, so links
            ' removed above no longer keep lookup rows alive.
            Clean_LU_Table(mydataset.LU_Shape)
            Clean_LU_Table(mydataset.LU_DataLevel)
            Clean_LU_Table(mydataset.LU_Unit)
            Clean_LU_Table(mydataset.LU_DataType)

            'Create String of Imported Protocols For Report
            For Each Row As DataRow In mydataset.Tables(mydataset.Protocol.TableName).Rows
                ' A surviving protocol whose GUID is already in the existing dataset goes to the
                ' "already in the database" list; otherwise it goes to the new list. With X
                ' present and Y absent, exists is "X" and [New] is "Y".
                If ExistingProtocolManagerdataset.Protocol.FindByProtocol_GUID(CType(Row(mydataset.Protocol.Protocol_GUIDColumn.ColumnName), Guid)) IsNot Nothing Then
                    If exists.Length <> 0 Then
                        exists.Append(", ")
                    End If
                    exists.Append(Row(ExistingProtocolManagerdataset.Protocol.Protocol_NameColumn.ColumnName))
                Else
                    If [New].Length <> 0 Then
                        [New].Append(", ")
                    End If
                    [New].Append(Row(ExistingProtocolManagerdataset.Protocol.Protocol_NameColumn.ColumnName))
                End If
            Next
            ' DisplayString is assigned only when some protocol was development or already
            ' present; otherwise the caller's variable keeps whatever it held before the call.
            If exists.Length <> 0 Or DevelopmentString.Length <> 0 Then
                DisplayString = "The following protocols were development, or contained development methods: " & vbNewLine _
                                    & DevelopmentString.ToString & vbNewLine & "The following protocols were already in the database: " & vbNewLine _
                                    & exists.ToString & vbNewLine & "The following protocols were imported:" & vbNewLine & [New].ToString
            End If
            ' importedprotocols always receives the new-protocol list, which may be empty.
            importedprotocols = [New].ToString

            'Return the filtered dataset
            Return mydataset
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    '''  Imports the PMD file in the new PELTALIN Framework
    ''' </summary>
    ''' <param name="PELTALINDataSet">
    ''' Current PELTALIN dataset
    ''' </param>
    ''' <param name="SchemaVersion_Row">
    ''' Currect instance.
    ''' </param>
    ''' <returns>
    ''' String of returned result
    ''' </returns>
    Public Function ImportPMDFile(ByVal PELTALINDataSet As IDataInstance, ByVal SchemaVersion_Row As PMDataSet.Schema_VersionRow) As String
        ' The data-instance overload always runs the filtered import, with ExtraPELTALINValidation
        ' True.
        Dim result As String = ImportPMDFile(PELTALINDataSet.ProtocolDataInstance.DataSet, SchemaVersion_Row, True)
        Try
            If result.Equals("VersionMismatch") Then
                'Do not warn the users of different versions.
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
        ' The inner result is passed through unchanged, including "VersionMismatch" and the empty
        ' string for a cancelled or rejected import.
        Return result
    End Function


    ''' <summary>
    ''' Splits both versions on "." and reports the file as newer when the part counts differ, or
    ''' when any file part, parsed as an integer, exceeds the matching part. "2.1" against "1.5"
    ''' gives True and "1.2" against "1.2" gives False. A non-numeric part makes Int32.Parse throw,
    ''' and nothing here catches it.
    ''' </summary>
    Private Function isImportFileNewer(ByVal importFileVersion As String, ByVal PELTALINVersion As String) As Boolean
        Dim importFileVersionArray() As String = importFileVersion.Split(CType(".", Char))
        Dim peltalinVersionArray() As String = PELTALINVersion.Split(CType(".", Char))
        If importFileVersionArray.Length <> peltalinVersionArray.Length Then
            Return True
        Else
            For i As Integer = 0 To peltalinVersionArray.Length - 1
                If Int32.Parse(importFileVersionArray(i)) > Int32.Parse(peltalinVersionArray(i)) Then
                    Return True
                End If
            Next
            Return False
        End If

    End Function

    ''' <summary>
    ''' Plain string equality with the default binary comparison, so "1.0" and "1.0 " count as
    ''' different.
    ''' </summary>
    Private Function isImportFileSameVersion(ByVal importFileVersion As String, ByVal PELTALINVersion As String) As Boolean
        If importFileVersion = PELTALINVersion Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Imports the PMD file in the old PELTALIN Framework
    ''' </summary>
    ''' <param name="ProtocolManagerDataSet"></param>
    ''' <param name="SchemaVersion_Row"></param>
    ''' <param name="ExtraPELTALINValidation"></param>
    ''' <returns></returns>
    Public Function ImportPMDFile(ByVal ProtocolManagerDataSet As PMDataSet, ByVal SchemaVersion_Row As PMDataSet.Schema_VersionRow, ByVal ExtraPELTALINValidation As Boolean) As String
        'Prompt For Location of XML file (need a function to supress extra form EC)
        Dim openfiledialog1 As New OpenFileDialog
        ' Assigned only after the user picks a file; the early Returns leave it unset.
        Dim impFileVersion As String
        ' The outer Finally sets EnforceConstraints back to True on every exit path, including the
        ' early Returns. Re-enabling makes ADO.NET check all constraints; a ConstraintException
        ' from imported rows arises outside the inner Catch and reaches the caller.
        Try
            Try
                'Prohibit users from importing old pm files.
                If ExtraPELTALINValidation = True Then
                    ' The filtered import accepts only .pmd files; the unfiltered import also
                    ' lists .pm files.
                    openfiledialog1.Filter = "Protocol Manager Data (*.pmd)|*.pmd"
                Else
                    openfiledialog1.Filter = "Protocol Manager Data (*.pm;*.pmd)|*.pm;*.pmd"
                End If
                ' An empty initial directory leaves the starting folder to the dialog.
                openfiledialog1.InitialDirectory = ""
                If openfiledialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'make it impossible to import data from an older schema version.
                    impFileVersion = XMLTools.FindSchemaVersion(openfiledialog1.FileName)
                    ' The version read from the file must equal the current schema version
                    ' exactly, with case and whitespace counting; any difference returns
                    ' "VersionMismatch" before the file is read as data.
                    If Not impFileVersion.Equals(SchemaVersion_Row.Schema_Version) Then
                        Return "VersionMismatch"
                    End If
                Else
                    Return ""
                End If

                Dim MappingSet As DataSet = XMLTools.ReadXML(openfiledialog1.FileName)
                ' The first row of the file's schema-version table is used. A file without that
                ' table, or with no rows in it, throws; the inner Catch logs the exception and the
                ' function returns "".
                Dim MappingSchema_VersionRow As DataRow = MappingSet.Tables(ProtocolManagerDataSet.Schema_Version.TableName).Rows(0)

                If MappingSchema_VersionRow Is Nothing Then
                    MessageBox.Show("The file you are importing does not appear to be a Protocol Manager export file." & Environment.NewLine & "This file cannot be imported.", "Import Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ""
                Else
                    ' Like treats the current name and version as patterns, so characters such as
                    ' * ? # [ in them act as wildcards. The error appears only when both the
                    ' version and the name fail to match.
                    If Not (CStr(MappingSchema_VersionRow.Item(ProtocolManagerDataSet.Schema_Version.Schema_VersionColumn.ColumnName)) _
                            Like SchemaVersion_Row.Schema_Version) And Not (CStr(MappingSchema_VersionRow.Item(ProtocolManagerDataSet.Schema_Version.Schema_NameColumn.ColumnName)) Like SchemaVersion_Row.Schema_Name) Then

                        MessageBox.Show("The file you are importing appears to be from a different Protocol Manager version." & Environment.NewLine _
                                        & "Current Running Version : " & CType(ProtocolManagerDataSet.Schema_Version.Rows(0), PMDataSet.Schema_VersionRow).Schema_Name _
                                        & " > " & CType(ProtocolManagerDataSet.Schema_Version.Rows(0), PMDataSet.Schema_VersionRow).Schema_Version _
                                        & Environment.NewLine & "Import File Version : " & CStr(MappingSchema_VersionRow.Item(ProtocolManagerDataSet.Schema_Version.Schema_NameColumn.ColumnName)) _
                                        & " > " & CStr(MappingSchema_VersionRow.Item(ProtocolManagerDataSet.Schema_Version.Schema_VersionColumn.ColumnName)) _
                                        & Environment.NewLine & "Please upgrade the Protocol Manager this file was exported from and export again.", "Incorrect Version", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Return ""
                    End If
                End If

                Dim Response As System.Windows.Forms.DialogResult = MessageBox.Show("Are you sure you want to" & vbNewLine & "import this Protocol Manager file?" & Environment.NewLine _
                                                                                    & "(Any protocols already in this" & vbNewLine & "Administration Unit will remain unchanged.)  This process will take some time.", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                ' Any answer other than No goes on to the import; only No shows the message and
                ' returns "".
                If Response <> DialogResult.No Then
                Else
                    MessageBox.Show("Your database has not been touched.", "Import Terminated", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return ""
                End If

                ProtocolManagerDataSet.EnforceConstraints = False 'Turns off the enforcement of Referential Integrity; we are forcing this import through!'

                ' With constraints off, link tables such as MM_Method_Reference can be loaded
                ' before the Method rows they point at, as the fixed order below does.
                If ExtraPELTALINValidation = True Then
                    Dim DoNotImportString As String, NewProtocolString As String
                    ' DoNotImportString stays Nothing unless FilterDataSet found development or
                    ' already-present protocols, which is why the return below checks for Nothing.
                    MappingSet = FilterDataSet(MappingSet, ProtocolManagerDataSet, DoNotImportString, NewProtocolString)

                    'Go ahead and manually call the import for each table
                    'Must do tables in the proper order
                    'Check the Protocol Manager Model to verify insertion order
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Reference_Book.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Reference_Journal.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Reference_WebSite.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MM_Method_Reference.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Method.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MethodVersion.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MM_Organization_Method.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Organization.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.OrganizationGroup.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MM_Protocol_Method.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Protocol.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.ProtocolVersion.TableName), ProtocolManagerDataSet, False)
                    ' Only the project-protocol links, projects, programs and LU_Contact are
                    ' passed True, so matching existing rows there take the file's values; every
                    ' other table keeps its existing rows and only gains new ones.
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MM_Project_Protocol.TableName), ProtocolManagerDataSet, True)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Project.TableName), ProtocolManagerDataSet, True)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.Program.TableName), ProtocolManagerDataSet, True)
                    'Need to make an exception for the following
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.LU_Contact.TableName), ProtocolManagerDataSet, True)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.LU_Shape.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.SampleAttribute.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.SampleAttributeCode.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MethodAttribute.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.MethodAttributeCode.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.LU_DataLevel.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.LU_Unit.TableName), ProtocolManagerDataSet, False)
                    Import_Table(MappingSet.Tables(ProtocolManagerDataSet.LU_DataType.TableName), ProtocolManagerDataSet, False)
                    Dim Patchstring As String = ""
                    ' Patchstring notes the file's version when it differs from the current one
                    ' after trimming.
                    If Not impFileVersion.Trim.Equals(SchemaVersion_Row.Schema_Version.Trim) Then
                        Patchstring = vbNewLine & "Patched From Version: " & impFileVersion
                    End If
                    ' When the development or already-present report exists it is returned, and it
                    ' already includes the imported list; otherwise a success line lists the new
                    ' protocols.
                    If Not DoNotImportString Is Nothing AndAlso DoNotImportString.Length > 0 Then
                        Return DoNotImportString & Patchstring
                    Else
                        Return "Import Successful, Protocols added:" & vbNewLine & NewProtocolString.ToString & Patchstring
                    End If
                Else
                    'Run through the mapping set and check each table for fields that match and import those fields
                    For Each mappingTable As DataTable In MappingSet.Tables
                        ' Every table in the file is copied by name in the file's own order. A
                        ' file table with rows but no same-named target table fails inside
                        ' Import_Table, where the exception is logged, and the loop moves on.
                        Import_Table(mappingTable, ProtocolManagerDataSet, False)
                    Next
                    ' The unfiltered branch returns a message only for a version difference;
                    ' otherwise it falls through to the final empty string.
                    If Not impFileVersion.Trim.Equals(SchemaVersion_Row.Schema_Version.Trim) Then
                        Return "Patched From Version: " & impFileVersion
                    End If
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        Finally
            ProtocolManagerDataSet.EnforceConstraints = True
        End Try
        ' Reached after a successful unfiltered import with matching versions, or after an
        ' exception logged by the inner Catch.
        Return ""
    End Function

    ''' <summary>
    ''' Merges every table that exists by name in both the import set and the data instance, for the
    ''' main dataset and the protocol dataset. It then calls the instance's update methods in
    ''' sequence and finally merges and saves the per-method attribute tables for each sample event.
    ''' It returns the same instance, or Nothing after a logged exception. Auditing is off unless
    ''' requested.
    ''' </summary>
    Public Function ImportADMFile(ByVal SchemaVersion As String, ByVal SchemaName As String, ByVal ImportDataSet As DataSet, ByVal PELTALINDataInstance As IDataInstance, Optional ByVal auditingEnabled As Boolean = False) As IDataInstance

        'Actually import the contents of the selected ADM file into the PELTALIN database.
        'The relationships of the dataset has to be set before hand
        Dim updateTime As DateTime
        Try
            ' One UTC timestamp is taken once and passed to every auditing update, so all rows
            ' written in this import share it.
            updateTime = DateTime.UtcNow

            For Each table As DataTable In PELTALINDataInstance.DataSet.Tables
                ' DataTable.Merge matches incoming rows to existing ones by primary key, updating
                ' matches and adding the rest; tables missing from the import set are skipped.
                If ImportDataSet.Tables(table.TableName) IsNot Nothing Then PELTALINDataInstance.DataSet.Tables(table.TableName).Merge(ImportDataSet.Tables(table.TableName))
            Next

            For Each protocolTable As DataTable In PELTALINDataInstance.ProtocolDataInstance.DataSet.Tables
                If ImportDataSet.Tables(protocolTable.TableName) IsNot Nothing Then PELTALINDataInstance.ProtocolDataInstance.DataSet.Tables(protocolTable.TableName).Merge(ImportDataSet.Tables(protocolTable.TableName))
            Next

            'Update the Admin Unit Data
            PELTALINDataInstance.UpdateRegistrationUnit(PELTALINDataInstance.DataSet.RegistrationUnit, PELTALINDataInstance.ConnectionString())
            PELTALINDataInstance.UpdateLocalSpecies()

            'Update the Other Tables
            PELTALINDataInstance.UpdateProjectUnit(False, auditingEnabled, updateTime)
            ' The remaining tables are written in this fixed sequence, each call receiving the
            ' same auditing flag and timestamp where it takes them.
            PELTALINDataInstance.UpdateMacroPlot(False, auditingEnabled, updateTime)
            PELTALINDataInstance.UpdateMonitoringStatus(auditingEnabled, updateTime)
            PELTALINDataInstance.UpdateSampleEvent(False, auditingEnabled, updateTime)
            PELTALINDataInstance.UpdateMM_MonitoringStatus_SampleEvent(auditingEnabled, updateTime)
            PELTALINDataInstance.UpdateFuelConstantsCWD()
            PELTALINDataInstance.UpdateFuelConstantsDL()
            PELTALINDataInstance.UpdateFuelConstantsExpDL()
            PELTALINDataInstance.UpdateFuelConstantsFWD()
            PELTALINDataInstance.UpdateFuelConstantsVeg()

            ' The protocol dataset is saved in full before the protocol structure is initialized,
            ' and the per-event loop below runs only after both.
            PELTALINDataInstance.ProtocolDataInstance.UpdateEntireDataset()
            PELTALINDataInstance.InitializeDatabaseProtocolStructure(False)

            ' One table adapter is built for every pair of sample event and method; 3 events and 4
            ' methods give 12 adapters, 12 merge pairs and 12 updateDataTables calls. If the
            ' import set lacks a table with an adapter's table name, Merge receives Nothing, and
            ' the exception ends the rest of the import in the Catch below.
            For Each se As PELTALINDataSet.SampleEventRow In PELTALINDataInstance.DataSet.SampleEvent.Rows
                Dim dt As DataTableTableAdapter
                For Each aRow As ProtocolManagerDataAccess.PMDataSet.MethodRow In PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Rows
                    dt = PELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(PELTALINDataInstance.ProtocolDataInstance, aRow, se, PELTALINDataInstance)
                    dt.SampleAttributeDataTable.Merge(ImportDataSet.Tables(dt.SampleAttributeDataTable.TableName))
                    dt.MethodAttributeDataTable.Merge(ImportDataSet.Tables(dt.MethodAttributeDataTable.TableName))
                    dt.updateDataTables(False, auditingEnabled, updateTime)
                Next
            Next

            ' The instance passed in is returned, now holding the merged and saved data.
            Return PELTALINDataInstance
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' For each table reporting errors, logs one warning per column of every row in error and then
    ''' clears that row's errors. After one call HasErrors is False, so a second call logs nothing.
    ''' </summary>
    Public Sub PrintAllErrs(ByVal myDataSet As DataSet)
        Dim da As DataRow()
        Dim dt As DataTable
        Dim i As Integer
        Dim c As DataColumn

        'for each table in the dataset...
        For Each dt In myDataSet.Tables
            'if theres some kind of errors...
            If dt.HasErrors Then
                'get all rows in error
                da = dt.GetErrors
                'for each row in error...
                For i = 0 To da.GetUpperBound(0)
                    'check each column for error
                    For Each c In dt.Columns
                        ' Every column is logged, not only those in error; a column without an
                        ' error gives its name followed by a space and empty text, so a row with
                        ' one bad column out of five produces five warnings.
                        LogWarning(c.ColumnName & " " & da(i).GetColumnError(c))
                    Next
                    'clears the row errors after the descriptions are printed
                    da(i).ClearErrors()
                Next
            End If
        Next

    End Sub
End Module
