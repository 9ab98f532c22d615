' Keeps an in-memory PMDataSet of the protocol-manager tables and writes its pending changes back
' to SQL Server. The constructor loads every table over one connection, and callers then edit rows
' through the DataSet property. To save, a caller uses one of the Update methods, each of which
' opens its own connection, hands a single SqlTransaction to each table adapter it uses, and sends
' the pending rows of its tables in a fixed table order. Each method commits and only then accepts
' the changes of the tables it wrote, so row states in the dataset mark what has not yet been
' saved. Failures are logged and come back as a False result or a Nothing value, never as a thrown
' exception.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlClient

Namespace ProtocolManagerDataAccess
    Partial Public Class PMDataInstance
        Implements IPMDataInstance
        ''' <summary>
        ''' Connection details for the target database. The initial load and every save open a new
        ''' SqlConnection from its ConnectionString, so no connection stays open between calls. The
        ''' field is public, so replacing it from outside changes where all later loads and saves
        ''' connect.
        ''' </summary>
        Public _sqlDatabaseInformation As IDatabaseInfoObject
        ''' <summary>
        ''' The shared in-memory copy of all tables. The constructor fills it, callers edit it
        ''' through the DataSet property, and each update method reads its pending rows. After a
        ''' successful commit, a method accepts the changes of the tables it wrote, so any row still
        ''' marked Added, Modified or Deleted here has not been confirmed as saved by this class.
        ''' </summary>
        Protected _dataset As PMDataSet

        ''' <summary>
        ''' Saves every table of the dataset in one transaction. Returns False when there is nothing
        ''' to save, or when the save fails.
        ''' </summary>
        Public Function UpdateEntireDataset() As Boolean Implements IPMDataInstance.UpdateEntireDataset
            ' HasChanges is checked first so that no connection is opened when nothing is pending.
            ' In that case, and after the outer Catch below, control reaches End Function without
            ' a Return, and a VB Boolean function then yields its default, False.
            If _dataset.HasChanges Then
                ' Every adapter is a new instance local to this call, so no adapter state carries
                ' over between saves. Each one has to be wired to the shared connection and given
                ' the transaction below before any of its Update calls run; an adapter added here
                ' without both steps would not write inside this save's transaction.
                Dim SchemaVersionTableAdapter As New PMDataSetTableAdapters.Schema_VersionTableAdapter
                Dim LuContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter

                Dim LuDataLevelTableAdapter As New PMDataSetTableAdapters.LU_DataLevelTableAdapter
                Dim LuDataTypeTableAdapter As New PMDataSetTableAdapters.LU_DataTypeTableAdapter
                Dim LuShapeTableAdapter As New PMDataSetTableAdapters.LU_ShapeTableAdapter
                Dim LuUnitTableAdapter As New PMDataSetTableAdapters.LU_UnitTableAdapter

                Dim ProgramTableAdapter As New PMDataSetTableAdapters.ProgramTableAdapter
                Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
                Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter

                Dim MethodTableAdapter As New PMDataSetTableAdapters.MethodTableAdapter
                Dim MethodAttributeTableAdapter As New PMDataSetTableAdapters.MethodAttributeTableAdapter
                Dim MethodAttributeCodeTableAdapter As New PMDataSetTableAdapters.MethodAttributeCodeTableAdapter
                Dim SampleAttributeTableAdapter As New PMDataSetTableAdapters.SampleAttributeTableAdapter
                Dim SampleAttributeCodeTableAdapter As New PMDataSetTableAdapters.SampleAttributeCodeTableAdapter

                Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
                Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter

                Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter
                Dim Reference_JournalTableAdapter As New PMDataSetTableAdapters.Reference_JournalTableAdapter
                Dim Reference_WebSiteTableAdapter As New PMDataSetTableAdapters.Reference_WebSiteTableAdapter

                Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter
                Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter
                Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
                Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter
                Dim MM_Project_ProtocolTableDataAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
                Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter

                Try
                    ' One connection serves every adapter because a SqlTransaction belongs to a
                    ' single connection. The Using block closes it on every way out, including the
                    ' early Return False inside the inner Catch.
                    Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                        LuContactTableAdapter.Connection = myconnection
                        SchemaVersionTableAdapter.Connection = myconnection
                        LuContactTableAdapter.Connection = myconnection
                        LuDataLevelTableAdapter.Connection = myconnection
                        LuDataTypeTableAdapter.Connection = myconnection
                        LuShapeTableAdapter.Connection = myconnection
                        LuUnitTableAdapter.Connection = myconnection

                        ProgramTableAdapter.Connection = myconnection
                        ProjectTableAdapter.Connection = myconnection
                        ProtocolTableAdapter.Connection = myconnection

                        MethodTableAdapter.Connection = myconnection
                        MethodAttributeTableAdapter.Connection = myconnection
                        MethodAttributeCodeTableAdapter.Connection = myconnection
                        SampleAttributeTableAdapter.Connection = myconnection
                        SampleAttributeCodeTableAdapter.Connection = myconnection

                        OrganizationGroupTableAdapter.Connection = myconnection
                        OrganizationTableAdapter.Connection = myconnection

                        Reference_BookTableAdapter.Connection = myconnection
                        Reference_JournalTableAdapter.Connection = myconnection
                        Reference_WebSiteTableAdapter.Connection = myconnection

                        MethodVersionTableAdapter.Connection = myconnection
                        ProtocolVersionTableAdapter.Connection = myconnection
                        MM_Method_ReferenceTableAdapter.Connection = myconnection
                        MM_Organization_MethodTableAdapter.Connection = myconnection
                        MM_Project_ProtocolTableDataAdapter.Connection = myconnection
                        MM_Protocol_MethodTableAdapter.Connection = myconnection

                        ' The connection must be open before BeginTransaction can be called.
                        ' Because the adapters find it already open, their Update calls use it as
                        ' it is instead of opening and closing a connection of their own.
                        myconnection.Open()

                        ' A named local transaction wraps every write below. SqlClient refuses to
                        ' run a command on a connection with a pending local transaction unless
                        ' that command carries the transaction, which is why every adapter gets
                        ' SetTransaction before any Update. If the block is left without Commit,
                        ' disposing the transaction rolls it back on the server.
                        Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")
                            SchemaVersionTableAdapter.SetTransaction(mytransaction)
                            LuContactTableAdapter.SetTransaction(mytransaction)
                            LuDataLevelTableAdapter.SetTransaction(mytransaction)
                            LuDataTypeTableAdapter.SetTransaction(mytransaction)
                            LuShapeTableAdapter.SetTransaction(mytransaction)
                            LuUnitTableAdapter.SetTransaction(mytransaction)

                            ProgramTableAdapter.SetTransaction(mytransaction)
                            ProjectTableAdapter.SetTransaction(mytransaction)
                            ProtocolTableAdapter.SetTransaction(mytransaction)

                            MethodTableAdapter.SetTransaction(mytransaction)
                            MethodAttributeTableAdapter.SetTransaction(mytransaction)
                            MethodAttributeCodeTableAdapter.SetTransaction(mytransaction)
                            SampleAttributeTableAdapter.SetTransaction(mytransaction)
                            SampleAttributeCodeTableAdapter.SetTransaction(mytransaction)

                            OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                            OrganizationTableAdapter.SetTransaction(mytransaction)

                            Reference_BookTableAdapter.SetTransaction(mytransaction)
                            Reference_JournalTableAdapter.SetTransaction(mytransaction)
                            Reference_WebSiteTableAdapter.SetTransaction(mytransaction)

                            MethodVersionTableAdapter.SetTransaction(mytransaction)
                            ProtocolVersionTableAdapter.SetTransaction(mytransaction)
                            MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                            MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)
                            MM_Project_ProtocolTableDataAdapter.SetTransaction(mytransaction)
                            MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)

                            ' A failure in any Update, in the ID copying below or in Commit itself
                            ' lands in this Try's Catch, which rolls back everything sent so far.
                            ' The database therefore receives all of these tables' changes
                            ' together or none of them.
                            Try
                                ' Deleted rows of the tables that hold a method ID go first, codes
                                ' before their attributes, so no method is deleted while rows still
                                ' refer to it. Deleted rows stay in the dataset until the commit,
                                ' so below the rows are read, and these tables written again,
                                ' through Select(), which leaves deleted rows out.
                                MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                ' Method rows are not part of this first deletion block; their
                                ' deletions go out with the whole-table Method update further
                                ' down, after these child deletions have already reached the
                                ' server.
                                MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                ' The remaining changes go parent before child: lookups first, then
                                ' program, project, protocol and method, then attributes,
                                ' organizations and references, and last the version and
                                ' many-to-many link tables. Each Update call here sends all of that
                                ' table's remaining deleted, modified and added rows together.
                                SchemaVersionTableAdapter.Update(_dataset.Schema_Version)
                                LuContactTableAdapter.Update(_dataset.LU_Contact)
                                LuDataLevelTableAdapter.Update(_dataset.LU_DataLevel)
                                LuDataTypeTableAdapter.Update(_dataset.LU_DataType)
                                LuShapeTableAdapter.Update(_dataset.LU_Shape)
                                LuUnitTableAdapter.Update(_dataset.LU_Unit)

                                ' Method has to be sent before the If below, because the ID
                                ' copying there reads Method_ID from the Method rows as they stand
                                ' after this update.
                                ProgramTableAdapter.Update(_dataset.Program)
                                ProjectTableAdapter.Update(_dataset.Project)
                                ProtocolTableAdapter.Update(_dataset.Protocol)
                                MethodTableAdapter.Update(_dataset.Method)
                                ' The branch depends on the name of the running application's
                                ' assembly. In any host other than ProtocolManager, each child row
                                ' is matched to its method by GUID, and its method ID column is
                                ' overwritten from the matching Method row before that child table
                                ' is written. In ProtocolManager the Else branch writes the rows
                                ' with whatever IDs they already hold.
                                If Not My.Application.Info.AssemblyName.Equals("ProtocolManager") Then
                                    ' Select() with no arguments returns only current rows, so
                                    ' methods deleted in the dataset are skipped. Each method
                                    ' scans all rows of the six child tables in full, so the work
                                    ' grows with the number of methods times the number of child
                                    ' rows.
                                    For Each methodRow As PMDataSet.MethodRow In _dataset.Method.Select()
                                        For Each methodAttributeRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute.Select()
                                            ' Worked example: if, after the Method update above,
                                            ' the row with GUID G holds Method_ID 57, every
                                            ' attribute row whose MethodAtt_Method_GUID is G gets
                                            ' MethodAtt_Method_ID 57, whatever value it held
                                            ' before. Rows belonging to other methods are left
                                            ' alone because their GUIDs differ.
                                            If methodAttributeRow.MethodAtt_Method_GUID = methodRow.Method_GUID Then methodAttributeRow.MethodAtt_Method_ID = methodRow.Method_ID
                                        Next
                                        ' Sample attributes, method-reference links,
                                        ' protocol-method links, organization-method links and
                                        ' method versions are matched the same way, each by its
                                        ' own method GUID column against Method_GUID. Only the ID
                                        ' column is written; no GUID column is changed in this
                                        ' loop.
                                        For Each sampleAttributeRow As PMDataSet.SampleAttributeRow In _dataset.SampleAttribute.Select()
                                            If sampleAttributeRow.SampleAtt_Method_GUID = methodRow.Method_GUID Then sampleAttributeRow.SampleAtt_Method_ID = methodRow.Method_ID
                                        Next
                                        For Each mmMethodReferenceRow As PMDataSet.MM_Method_ReferenceRow In _dataset.MM_Method_Reference.Select()
                                            If mmMethodReferenceRow.MM_Method_GUID = methodRow.Method_GUID Then mmMethodReferenceRow.MM_Method_ID = methodRow.Method_ID
                                        Next
                                        For Each mmProtocolMethodRow As PMDataSet.MM_Protocol_MethodRow In _dataset.MM_Protocol_Method.Select()
                                            If mmProtocolMethodRow.MM_Method_GUID = methodRow.Method_GUID Then mmProtocolMethodRow.MM_Method_ID = methodRow.Method_ID
                                        Next
                                        For Each mmOrganizationMethodRow As PMDataSet.MM_Organization_MethodRow In _dataset.MM_Organization_Method.Select()
                                            If mmOrganizationMethodRow.MM_Method_GUID = methodRow.Method_GUID Then mmOrganizationMethodRow.MM_Method_ID = methodRow.Method_ID
                                        Next
                                        ' Method versions get their method IDs here but are not
                                        ' saved until the MethodVersion update near the end, along
                                        ' with the three link tables fixed in this same loop.
                                        For Each methodVersionRow As PMDataSet.MethodVersionRow In _dataset.MethodVersion.Select()
                                            If methodVersionRow.MethodVersion_Method_GUID = methodRow.Method_GUID Then methodVersionRow.MethodVersion_Method_ID = methodRow.Method_ID
                                        Next
                                    Next
                                    ' MethodAttribute is saved only after every method ID above
                                    ' has been copied, so its inserts and edits reach the server
                                    ' with the method IDs just read. The loop that follows then
                                    ' reads the attributes' own IDs as they stand after this
                                    ' update.
                                    MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select())
                                    ' Second level of the same scheme: each code row whose
                                    ' MethodAttributeCode_MethodAttribute_GUID equals an
                                    ' attribute's MethodAtt_GUID takes that attribute's
                                    ' MethodAtt_ID. For example, a code row pointing at attribute
                                    ' GUID A receives 12 when the saved attribute row with GUID A
                                    ' holds MethodAtt_ID 12.
                                    For Each methodAttributeRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute.Select()
                                        For Each methodAttributeCodeRow As PMDataSet.MethodAttributeCodeRow In _dataset.MethodAttributeCode.Select()
                                            If methodAttributeRow.MethodAtt_GUID = methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_GUID Then methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_ID = methodAttributeRow.MethodAtt_ID
                                        Next
                                    Next
                                    ' Codes are sent only after the loop, so the copied attribute
                                    ' IDs are part of the statements for their inserts and edits.
                                    MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select())
                                    ' Sample attributes follow the same two-level pattern: save
                                    ' the attributes, then copy each SampleAtt_ID into the code
                                    ' rows carrying the matching SampleAtt_GUID. The code rows
                                    ' themselves are saved after End If, by the call both branches
                                    ' share.
                                    SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select())
                                    For Each SampleAttributeRow As PMDataSet.SampleAttributeRow In _dataset.SampleAttribute.Select()
                                        For Each SampleAttributeCodeRow As PMDataSet.SampleAttributeCodeRow In _dataset.SampleAttributeCode.Select()
                                            If SampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_GUID = SampleAttributeRow.SampleAtt_GUID Then SampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_ID = SampleAttributeRow.SampleAtt_ID
                                        Next
                                    Next
                                Else
                                    ' No GUID matching takes place here: attributes, attribute
                                    ' codes and sample attributes go out as they stand, in the
                                    ' same table order as the other branch.
                                    MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select())
                                    MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select())
                                    SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select())
                                End If

                                ' Shared by both branches. In the non-ProtocolManager branch these
                                ' rows carry the SampleAttribute IDs copied just above, which is
                                ' why this call comes after that loop.
                                SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select())
                                ' Organization groups are sent before organizations, and both
                                ' before the organization-method link rows written near the end.
                                OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup)
                                OrganizationTableAdapter.Update(_dataset.Organization)

                                Reference_BookTableAdapter.Update(_dataset.Reference_Book)
                                Reference_JournalTableAdapter.Update(_dataset.Reference_Journal)
                                Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite)

                                ' The version and link tables are written last, after the methods,
                                ' protocols, projects, organizations and references their rows
                                ' point at. The tables covered by the deletion block at the top go
                                ' through Select(); ProtocolVersion and MM_Project_Protocol, which
                                ' that block did not cover, are passed as whole tables.
                                MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select())
                                ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion)
                                MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select())
                                MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select())
                                MM_Project_ProtocolTableDataAdapter.Update(_dataset.MM_Project_Protocol)
                                MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select())

                                ' AcceptChanges runs only after Commit returns, so a commit that
                                ' throws goes straight to the rollback and never reaches the
                                ' dataset-wide acceptance below.
                                mytransaction.Commit()
                                ' AcceptChanges on the whole dataset clears the pending state of
                                ' every table, including any not named in this method, and drops
                                ' rows still marked Deleted. Afterwards HasChanges is False until
                                ' rows are edited again, so an immediate second call returns False
                                ' without connecting.
                                _dataset.AcceptChanges()
                            Catch ex As Exception
                                ' Rollback undoes every statement sent in this transaction. The
                                ' error is logged and False returned, and leaving the Using blocks
                                ' then disposes the transaction and closes the connection.
                                mytransaction.Rollback()
                                LogExceptionInFunction(ex, False)
                                Return False
                            End Try
                        End Using
                    End Using

                    ' Reached only when the inner Try finished without an exception, which means
                    ' the commit went through.
                    Return True
                Catch ex As Exception
                    ' Handles failures outside the inner Try, such as creating or opening the
                    ' connection or starting the transaction, when nothing has been written yet.
                    ' The function then falls through to its default result, False.
                    LogExceptionInFunction(ex, False)
                End Try
            End If
        End Function
        ''' <summary>
        ''' Saves only the method-related tables: Method, its attributes and codes, its sample
        ''' attributes and codes, its versions, and its reference, organization and protocol links.
        ''' Unlike the full save, it sends each table in three separate passes, deleted rows, then
        ''' modified rows, then added rows, and copies no IDs between rows, so child rows must
        ''' already hold the right method and attribute IDs. It does not check HasChanges; with
        ''' nothing pending it still connects, commits an empty transaction and returns True.
        ''' </summary>
        Public Function UpdateMethod() As Boolean Implements IPMDataInstance.UpdateMethod
            Dim MethodTableAdapter As New PMDataSetTableAdapters.MethodTableAdapter
            Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter
            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter
            Dim SampleAttributeTableAdapter As New PMDataSetTableAdapters.SampleAttributeTableAdapter
            Dim SampleAttributeCodeTableAdapter As New PMDataSetTableAdapters.SampleAttributeCodeTableAdapter
            Dim MethodAttributeTableAdapter As New PMDataSetTableAdapters.MethodAttributeTableAdapter
            Dim MethodAttributeCodeTableAdapter As New PMDataSetTableAdapters.MethodAttributeCodeTableAdapter
            Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MethodTableAdapter.Connection = myconnection
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    SampleAttributeTableAdapter.Connection = myconnection
                    SampleAttributeCodeTableAdapter.Connection = myconnection
                    MethodAttributeTableAdapter.Connection = myconnection
                    MethodAttributeCodeTableAdapter.Connection = myconnection
                    MethodVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    ' The transaction name is only a label passed to SQL Server; every table
                    ' written below shares this one transaction, whatever the label says.
                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProgram")
                        MethodTableAdapter.SetTransaction(mytransaction)
                        MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)
                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)
                        SampleAttributeTableAdapter.SetTransaction(mytransaction)
                        SampleAttributeCodeTableAdapter.SetTransaction(mytransaction)
                        MethodAttributeTableAdapter.SetTransaction(mytransaction)
                        MethodAttributeCodeTableAdapter.SetTransaction(mytransaction)
                        MethodVersionTableAdapter.SetTransaction(mytransaction)

                        Try
                            ' First pass, deletions working from the leaves inward: links and
                            ' versions, then each code table before its attribute table, and
                            ' Method last, so on the server a method row is removed only after the
                            ' rows in this set that name it. Select with DataViewRowState.Deleted
                            ' returns rows marked deleted that are still in the table.
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Example: deleting one method together with one of its attributes and
                            ' that attribute's code sends the code first, then the attribute, then
                            ' the method.
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ' Second pass, edits: Method first, each attribute table before its
                            ' code table, and links and versions last. ModifiedCurrent selects
                            ' only rows changed since the last AcceptChanges, so unchanged rows
                            ' produce no statements.
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Third pass, inserts in the same order as the edits. A new method row
                            ' reaches the server before any new attribute, code, version or link
                            ' in this save, and a new attribute before its new codes; moving a
                            ' child table above its parent here would insert children ahead of the
                            ' row they refer to.
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' After the commit, only the nine tables written here are accepted.
                            ' Pending changes in any other table, Protocol for example, remain
                            ' pending for a later save.
                            mytransaction.Commit()
                            _dataset.Method.AcceptChanges()
                            _dataset.MM_Method_Reference.AcceptChanges()
                            _dataset.MethodVersion.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                            _dataset.SampleAttribute.AcceptChanges()
                            _dataset.SampleAttributeCode.AcceptChanges()
                            _dataset.MethodAttribute.AcceptChanges()
                            _dataset.MethodAttributeCode.AcceptChanges()
                        Catch ex As Exception
                            ' On any failure in the three passes or the commit, the whole set of
                            ' statements is rolled back and none of the nine tables is accepted.
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                ' Setup failures end here before anything is written, and the function returns its
                ' default, False.
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' The same three-pass save for MethodVersion alone, in a transaction of its own. It is not
        ''' part of IPMDataInstance, so a caller needs a PMDataInstance reference to reach it.
        ''' Within one table, sending deletions before inserts means that if the table has a unique
        ''' key, a row deleted and a row added with the same key value can be saved in the same
        ''' call.
        ''' </summary>
        Public Function UpdateMethodVersion() As Boolean
            Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MethodVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMethodVersion")
                        MethodVersionTableAdapter.SetTransaction(mytransaction)
                        MethodVersionTableAdapter.SetTransaction(mytransaction)

                        Try
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            ' Only MethodVersion is accepted; every other table keeps its pending
                            ' state.
                            _dataset.MethodVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Saves only the project-protocol link table, in the three passes and with its own
        ''' transaction. Neither Project nor Protocol is written here, and pending rows in those
        ''' tables stay pending.
        ''' </summary>
        Public Function UpdateMM_Project_Protocol() As Boolean
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MM_Project_ProtocolTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMM_Project_Protocol")
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)

                        Try
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Same single-table scheme for the protocol-method link table. Protocol and Method rows
        ''' are not written here and keep any pending changes.
        ''' </summary>
        Public Function UpdateMM_Protocol_Method() As Boolean
            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MM_Protocol_MethodTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMM_Protocol_Method")
                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)

                        Try
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Saves organization groups, organizations and organization-method links in one
        ''' transaction. Deletions run from the links to the groups, while edits and inserts run
        ''' from the groups to the links, so for each kind of change the three tables are reached in
        ''' opposite orders.
        ''' </summary>
        Public Function UpdateOrganization() As Boolean
            Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
            Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection

                    myconnection.Open()

                    ' The transaction label here is UpdateProtocol, but it is only a name; the
                    ' transaction covers just the three organization tables below.
                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")
                        OrganizationTableAdapter.SetTransaction(mytransaction)
                        OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)

                        Try

                            ' Example: if an organization and its method links are both marked
                            ' deleted, the link rows are removed first and the organization row
                            ' second, within the same transaction.
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' A new group is inserted before a new organization, and both before
                            ' new link rows, so each insert comes after the rows earlier in the
                            ' chain.
                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Added))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            ' The three AcceptChanges calls can come in any order, since each one
                            ' touches only its own table.
                            _dataset.Organization.AcceptChanges()
                            _dataset.OrganizationGroup.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Its body matches UpdateOrganization statement for statement except for the order of the
        ''' AcceptChanges calls, which has no effect. Either method saves all three organization
        ''' tables, so pending edits to groups and to organizations are both written by whichever
        ''' one is called.
        ''' </summary>
        Public Function UpdateOrganizationGroup() As Boolean
            Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
            Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")
                        OrganizationTableAdapter.SetTransaction(mytransaction)
                        OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)

                        Try

                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Added))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.OrganizationGroup.AcceptChanges()
                            _dataset.Organization.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Saves contacts, programs, projects, protocols and the project-protocol links in one
        ''' transaction. Deletions go from the links up to LU_Contact, while edits and inserts run
        ''' the other way, contacts first and links last, so each inserted row is written after the
        ''' rows ahead of it in that chain.
        ''' </summary>
        Public Function UpdateProgram() As Boolean
            Dim LuContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProgramTableAdapter As New PMDataSetTableAdapters.ProgramTableAdapter
            Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    LuContactTableAdapter.Connection = myconnection
                    ProgramTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProgram")
                        LuContactTableAdapter.SetTransaction(mytransaction)
                        ProgramTableAdapter.SetTransaction(mytransaction)
                        ProjectTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)

                        Try
                            ' Example: if a project, a protocol and the link between them are all
                            ' marked deleted, the link row goes first, then the protocol, then the
                            ' project, before any edit or insert in this save.
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Inserts start with LU_Contact and end with the links, so new links
                            ' are written only after the new programs, projects and protocols in
                            ' the same save.
                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' Only these five tables are accepted after the commit; method and
                            ' organization tables keep their pending rows.
                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Program.AcceptChanges()
                            _dataset.Project.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Same scheme as UpdateProgram without the Program table. Here deletes run the
        ''' project-protocol links before Protocol, and inserts write Protocol before the links.
        ''' </summary>
        Public Function UpdateProject() As Boolean
            ' Only the four adapters this save needs are built. Program rows are neither written
            ' nor accepted here, so edits to them stay pending.
            Dim LuContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    LuContactTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProject")
                        LuContactTableAdapter.SetTransaction(mytransaction)
                        ProjectTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)

                        Try
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ' In this edit pass the link rows are sent before Protocol, whereas
                            ' UpdateProgram sends Protocol first; both are updates of existing
                            ' rows inside the same transaction.
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Project.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Saves contacts, protocols, project-protocol links, protocol-method links and protocol
        ''' versions in one transaction. Deletions start with versions and links and end with
        ''' Protocol and LU_Contact, while edits and inserts go contacts, protocols, links,
        ''' versions. Method and Project tables are not written here.
        ''' </summary>
        Public Function UpdateProtocol() As Boolean Implements IPMDataInstance.UpdateProtocol
            Dim LuContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter
            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    LuContactTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")
                        LuContactTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)
                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)

                        Try

                            ' Versions and both link tables are deleted before Protocol, so the
                            ' server sees the rows naming a protocol removed before that protocol
                            ' row is removed.
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Inserts: a new protocol is written before new links and versions, so
                            ' within this transaction the protocol row is already present when
                            ' they are inserted.
                            LuContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' After the commit, exactly the five tables written here are accepted,
                            ' in the same transaction-wide success.
                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                            _dataset.ProtocolVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' ProtocolVersion alone, with the three passes and a transaction of its own. It is not
        ''' part of IPMDataInstance, so it is reached only through a PMDataInstance reference.
        ''' </summary>
        Public Function UpdateProtocolVersion() As Boolean
            Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    ProtocolVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocolVersion")
                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)
                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)

                        Try
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.ProtocolVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Single-table three-pass save for book references. The method-reference link table is not
        ''' touched here; DeleteReference_Book is the method that writes both the links and the
        ''' books.
        ''' </summary>
        Public Function UpdateReference_Book() As Boolean
            Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    Reference_BookTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_Book")
                        Reference_BookTableAdapter.SetTransaction(mytransaction)

                        Try
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.Reference_Book.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Passes whole tables to Update, so every pending deletion, edit and insert in the two
        ''' tables is sent, not only deletions. The link table goes first, so link rows marked
        ''' deleted leave the server before the book rows they name, and new or edited links are
        ''' also written ahead of any new book rows.
        ''' </summary>
        Public Function DeleteReference_Book() As Boolean
            Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
            Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    Reference_BookTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("DeleteReference_Book")
                        MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                        Reference_BookTableAdapter.SetTransaction(mytransaction)

                        Try
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference)
                            ' Among the reference tables, only books are written here; the whole
                            ' link table was already sent just before, whatever its rows point at.
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book)

                            mytransaction.Commit()
                            _dataset.MM_Method_Reference.AcceptChanges()
                            _dataset.Reference_Book.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Same three-pass, single-table save as UpdateReference_Book, for journal references; no
        ''' link rows are written.
        ''' </summary>
        Public Function UpdateReference_Journal() As Boolean
            Dim Reference_JournalTableAdapter As New PMDataSetTableAdapters.Reference_JournalTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    Reference_JournalTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_Journal")
                        Reference_JournalTableAdapter.SetTransaction(mytransaction)

                        Try
                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.Reference_Journal.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Same three-pass, single-table save, for web-site references; no link rows are written.
        ''' </summary>
        Public Function UpdateReference_WebSite() As Boolean
            Dim Reference_WebSiteTableAdapter As New PMDataSetTableAdapters.Reference_WebSiteTableAdapter

            Try
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    Reference_WebSiteTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_WebSite")
                        Reference_WebSiteTableAdapter.SetTransaction(mytransaction)

                        Try
                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.Reference_WebSite.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Stores the connection details, creates an empty PMDataSet and loads every table from the
        ''' database. A failure is logged through LogExceptionInFormNew rather than thrown, so the
        ''' object is created anyway, possibly with an empty or partly filled dataset, and the
        ''' constructor gives no sign of whether the load worked.
        ''' </summary>
        Public Sub New(ByVal SqlDatabaseInformation As IDatabaseInfoObject)
            Try
                _sqlDatabaseInformation = SqlDatabaseInformation

                ' Each instance creates its own PMDataSet here, so two PMDataInstance objects
                ' built this way never share rows.
                _dataset = New PMDataSet

                ' FillDataset catches and logs its own exceptions, so a failed load does not reach
                ' the Catch below; that Catch sees only failures before this call.
                FillDataset()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Loads all 25 tables over a single connection opened once. Because DataAdapter.Fill
        ''' leaves an already open connection open, the tables are read without reopening it per
        ''' adapter, and the Using block closes it at the end. No transaction is used, so each table
        ''' reflects the database at the moment of its own Fill. The constructor calls it on a
        ''' freshly created, empty dataset.
        ''' </summary>
        Private Sub FillDataset()
            Try
                Dim LuContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
                Dim LuDataLevelTableAdapter As New PMDataSetTableAdapters.LU_DataLevelTableAdapter
                Dim LuDataTypeTableAdapter As New PMDataSetTableAdapters.LU_DataTypeTableAdapter
                Dim LuShapeTableAdapter As New PMDataSetTableAdapters.LU_ShapeTableAdapter
                Dim LuUnitTableAdapter As New PMDataSetTableAdapters.LU_UnitTableAdapter
                Dim MethodTableAdapter As New PMDataSetTableAdapters.MethodTableAdapter
                Dim MethodAttributeTableAdapter As New PMDataSetTableAdapters.MethodAttributeTableAdapter
                Dim MethodAttributeCodeTableAdapter As New PMDataSetTableAdapters.MethodAttributeCodeTableAdapter
                Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter
                Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
                Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter
                Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
                Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter
                Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
                Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
                Dim ProgramTableAdapter As New PMDataSetTableAdapters.ProgramTableAdapter
                Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
                Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter
                Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter
                Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter
                Dim Reference_JournalTableAdapter As New PMDataSetTableAdapters.Reference_JournalTableAdapter
                Dim Reference_WebsiteTableAdapter As New PMDataSetTableAdapters.Reference_WebSiteTableAdapter
                Dim SampleAttributeTableAdapter As New PMDataSetTableAdapters.SampleAttributeTableAdapter
                Dim SampleAttributeCodeTableAdapter As New PMDataSetTableAdapters.SampleAttributeCodeTableAdapter
                Dim SchemaVersionTableAdapter As New PMDataSetTableAdapters.Schema_VersionTableAdapter

                ' Adapters are created fresh, as in the update methods, and pointed at this one
                ' connection before it is opened.
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    LuContactTableAdapter.Connection = myconnection
                    LuDataLevelTableAdapter.Connection = myconnection
                    LuDataTypeTableAdapter.Connection = myconnection
                    LuShapeTableAdapter.Connection = myconnection
                    LuUnitTableAdapter.Connection = myconnection
                    MethodTableAdapter.Connection = myconnection
                    MethodAttributeTableAdapter.Connection = myconnection
                    MethodAttributeCodeTableAdapter.Connection = myconnection
                    MethodVersionTableAdapter.Connection = myconnection
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    ProgramTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection
                    ProtocolVersionTableAdapter.Connection = myconnection
                    Reference_BookTableAdapter.Connection = myconnection
                    Reference_JournalTableAdapter.Connection = myconnection
                    Reference_WebsiteTableAdapter.Connection = myconnection
                    SampleAttributeTableAdapter.Connection = myconnection
                    SampleAttributeCodeTableAdapter.Connection = myconnection
                    SchemaVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    ' Tables are filled one after another in this listed order; if an exception
                    ' stops the sequence, the tables already filled keep their rows and the rest
                    ' stay empty.
                    LuContactTableAdapter.Fill(_dataset.LU_Contact)
                    LuDataLevelTableAdapter.Fill(_dataset.LU_DataLevel)
                    LuDataTypeTableAdapter.Fill(_dataset.LU_DataType)
                    LuShapeTableAdapter.Fill(_dataset.LU_Shape)
                    LuUnitTableAdapter.Fill(_dataset.LU_Unit)
                    MethodTableAdapter.Fill(_dataset.Method)
                    MethodAttributeTableAdapter.Fill(_dataset.MethodAttribute)
                    MethodAttributeCodeTableAdapter.Fill(_dataset.MethodAttributeCode)
                    MethodVersionTableAdapter.Fill(_dataset.MethodVersion)
                    MM_Method_ReferenceTableAdapter.Fill(_dataset.MM_Method_Reference)
                    MM_Organization_MethodTableAdapter.Fill(_dataset.MM_Organization_Method)
                    MM_Project_ProtocolTableAdapter.Fill(_dataset.MM_Project_Protocol)
                    MM_Protocol_MethodTableAdapter.Fill(_dataset.MM_Protocol_Method)
                    OrganizationTableAdapter.Fill(_dataset.Organization)
                    OrganizationGroupTableAdapter.Fill(_dataset.OrganizationGroup)
                    ProgramTableAdapter.Fill(_dataset.Program)
                    ProjectTableAdapter.Fill(_dataset.Project)
                    ProtocolTableAdapter.Fill(_dataset.Protocol)
                    ProtocolVersionTableAdapter.Fill(_dataset.ProtocolVersion)
                    Reference_BookTableAdapter.Fill(_dataset.Reference_Book)
                    Reference_JournalTableAdapter.Fill(_dataset.Reference_Journal)
                    Reference_WebsiteTableAdapter.Fill(_dataset.Reference_WebSite)
                    SampleAttributeTableAdapter.Fill(_dataset.SampleAttribute)
                    SampleAttributeCodeTableAdapter.Fill(_dataset.SampleAttributeCode)
                    SchemaVersionTableAdapter.Fill(_dataset.Schema_Version)
                End Using
            Catch ex As Exception
                ' The failure is only logged; the caller carries on with whatever had been loaded
                ' up to that point.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Exposes the cached dataset itself, so edits made through it are exactly what the Update
        ''' methods later save. Assigning a different PMDataSet replaces the cache, and later Update
        ''' calls then save that dataset's pending changes instead.
        ''' </summary>
        Public Property DataSet() As PMDataSet Implements IPMDataInstance.DataSet
            Get
                Try
                    Return _dataset
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal Value As PMDataSet)
                Try
                    _dataset = Value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Read-through to the connection details given at construction. If reading them throws,
        ''' the error is logged and the property returns Nothing, the default for String.
        ''' </summary>
        Public ReadOnly Property DatabaseName() As String
            Get
                Try
                    Return _sqlDatabaseInformation.DatabaseName
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Same read-through pattern for the server name, with Nothing returned after a logged
        ''' failure.
        ''' </summary>
        Public ReadOnly Property ServerInstanceName() As String
            Get
                Try
                    Return _sqlDatabaseInformation.ServerName
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Same read-through pattern for the user ID.
        ''' </summary>
        Public ReadOnly Property UserID() As String
            Get
                Try
                    Return _sqlDatabaseInformation.UserID
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' The same connection string the load and every save use to open their connections, read
        ''' fresh from the details object on each call.
        ''' </summary>
        Public ReadOnly Property ConnectionString() As String Implements IPMDataInstance.ConnectionString
            Get
                Try
                    Return _sqlDatabaseInformation.ConnectionString
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Derives a per-method name from the method's GUID. Guid.ToString gives 36 characters with
        ''' four hyphens, and replacing them by underscores leaves only letters, digits and
        ''' underscores. Example: GUID 12345678-9abc-def0-1234-56789abcdef0 gives
        ''' DataView_12345678_9abc_def0_1234_56789abcdef0_Sample, 52 characters. A Nothing row
        ''' raises inside the Try, is logged, and the function returns Nothing.
        ''' </summary>
        Public Function GetDataBaseSampleTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseSampleTableName
            Try
                Return "DataView_" & methodRow.Method_GUID.ToString.Replace("-"c, "_"c) & "_Sample"
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Same naming as the sample table name but with the suffix _Attribute, so both names for
        ''' one method share the DataView_ prefix and the GUID part; the GUID in the example above
        ''' gives a 55-character name.
        ''' </summary>
        Public Function GetDataBaseAttributeTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseAttributeTableName
            Try
                Return "DataView_" & methodRow.Method_GUID.ToString.Replace("-"c, "_"c) & "_Attribute"
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Factory through the interface: builds a separate instance that fills its own new dataset
        ''' from the given connection details, leaving this instance and its dataset unchanged.
        ''' </summary>
        Public Function CreateNew(ByVal myDatabaseInfoObject As IDatabaseInfoObject) As IPMDataInstance Implements IPMDataInstance.CreateNew
            Return New PMDataInstance(myDatabaseInfoObject)
        End Function
    End Class
End Namespace
