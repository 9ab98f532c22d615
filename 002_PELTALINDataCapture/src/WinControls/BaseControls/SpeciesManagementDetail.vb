' Lets the user manage species pick lists and the local species list, and moves local species
' between databases as XML, CSV or a printed report. Each entry point first checks
' MyBase.VerifySwitch and then puts a builder control (SpeciesPickList_Builder or
' LocalSpecies_Builder) into the base detail pane. Edits, deletes and imports then end with that
' builder's Save_Changes or Cancel_Changes, so a builder must be in place before they run. The
' import works on the dataset read from the file: it gives the imported rows new GUIDs, merges the
' rows that are missing into the running dataset and relinks pick list members by species symbol.
' Report and CSV output both flatten LocalSpecies rows into
' FFIspeciesDataSet.LocalSpeciesForReport rows in LoadSpeciesForReportDataSet.
Imports PELTALIN.DataCapture.WinControls.Species
Imports PELTALIN.DataCapture.Utils
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities

Namespace WinControls.BaseControls
Public Class SpeciesManagementDetail
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Row the pane is editing. It is cleared before a new pick list is built, and once a builder
    ''' exists it is replaced by the builder's own CurrentEditRow, so it follows whatever the
    ''' builder reports.
    ''' </summary>
    Private _CurrentEditRow As DataRow = Nothing
    ''' <summary>
    ''' Pick list row that the report code uses to limit output to one list and to label the report;
    ''' when it is Nothing, reports cover every local species.
    ''' </summary>
    Private _CurrentSpeciesPickListRow As PELTALINDataSet.SpeciesPickListRow

#End Region

#Region "Procedures related to Turning on and off Child PELTALINControl objects"
    ''' <summary>
    ''' Asks the user for a new pick list through AddEditPickList and opens it in a
    ''' SpeciesPickList_Builder. Returns True only when the switch is allowed and the dialog is not
    ''' cancelled. A refused switch or a logged exception ends the function without a Return, so
    ''' Visual Basic returns the Boolean default False.
    ''' </summary>
    Public Function NewSpeciesPickList() As Boolean
        Try
            If MyBase.VerifySwitch() = True Then
                ' Cleared before the dialog opens, so a cancelled dialog leaves no row from an
                ' earlier edit behind.
                _CurrentEditRow = Nothing

                Dim objPickListAddEdit As New AddEditPickList
                Dim objDialog As System.Windows.Forms.DialogResult = objPickListAddEdit.ShowDialog

                If objDialog = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If

                ' The row comes from the dialog. The builder is given False, whereas
                ' EditSpeciesPickList passes its caller's ShowDialog flag instead.
                MyBase.SetBuilderControl(New SpeciesPickList_Builder(objPickListAddEdit.GetPickListRow(), False))
                _CurrentEditRow = MyBase.GetBuilderControl.CurrentEditRow()
                ChangeHeaderControlText()
                Return True
            End If
        Catch Exp As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(Exp, False)
        End Try
    End Function

    ''' <summary>
    ''' Opens an existing pick list in a SpeciesPickList_Builder, or an empty builder when
    ''' CurrentEditRow is Nothing. It hides the delete button and the species menu because those
    ''' belong to the local species view, and it calls Save_Changes straight after the builder is
    ''' set up.
    ''' </summary>
    Public Sub EditSpeciesPickList(ByVal CurrentEditRow As DataRow, ByVal ShowDialog As Boolean)
        Try
            If MyBase.VerifySwitch() = True Then
                _CurrentEditRow = CurrentEditRow
                MyBase.ShowDeleteMenuButton = False
                mndSpecies.Visible = False
                If CurrentEditRow Is Nothing Then
                    MyBase.SetBuilderControl(New SpeciesPickList_Builder())
                Else
                    ' The caller's DataRow must really be a SpeciesPickListRow; any other row type
                    ' makes the cast throw, and the exception is logged by the Catch below.
                    MyBase.SetBuilderControl(New SpeciesPickList_Builder(CType(_CurrentEditRow, PELTALINDataSet.SpeciesPickListRow), ShowDialog))
                    _CurrentEditRow = MyBase.GetBuilderControl.CurrentEditRow()
                End If
                ChangeHeaderControlText()

                MyBase.GetBuilderControl.Save_Changes()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the copy to the builder that is currently shown, so a SpeciesPickList_Builder must
    ''' already be set, for example by NewSpeciesPickList. Any other builder makes the cast fail,
    ''' and the error is logged. When the old row is Nothing, nothing is copied and nothing is
    ''' saved.
    ''' </summary>
    Public Sub CopyPicklistRecords(ByVal OldSpeciesPickListRow As DataRow, ByVal NewSpeciesPickListRow As DataRow)
        Try
            If Not OldSpeciesPickListRow Is Nothing Then
                CType(MyBase.GetBuilderControl, SpeciesPickList_Builder).CopyPicklistRecords(OldSpeciesPickListRow, NewSpeciesPickListRow)
                MyBase.GetBuilderControl.Save_Changes()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Sub DeleteSpeciesPickList(ByVal CurrentEditRow As DataRow)
        Try
            ' Access levels at or above Reader are treated as read-only here, so the check comes
            ' before any row is touched and nothing is marked or saved for such users.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                System.Windows.Forms.MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", _
                                                     Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Return
            End If
            If Not CurrentEditRow Is Nothing Then
                _CurrentEditRow = CurrentEditRow
                Dim CurrentRow As PELTALINDataSet.SpeciesPickListRow = CType(_CurrentEditRow, PELTALINDataSet.SpeciesPickListRow)
                ' The row goes through the shared mark-deleted helper rather than being removed
                ' here; the following Save_Changes on the current builder then writes the change.
                Utils.MarkDeleted_Helpers.SpeciesPickListMarkDeleted(CurrentRow)
                MyBase.GetBuilderControl.Save_Changes()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the pane to the full local species list. Menu visibility is set from the user's
    ''' access level before VerifySwitch, so the menus change even when the switch is refused and
    ''' the function returns False.
    ''' </summary>
    Public Function EditAllLocalSpecies() As Boolean
        Try
            _CurrentEditRow = Nothing
            ' Reader-level users still see the species menu, but only with the items that do not
            ' change data, such as export and reports; the add, identify, import and replace items
            ' are hidden.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                mndSpecies.Visible = True
                MyBase.ShowDeleteMenuButton = False
                mnbAddAuxSpecies.Visible = False
                mnbAddFromMaster.Visible = False
                mnbAddUnknowns.Visible = False
                mnbIdentifyUnknown.Visible = False
                mnbImport.Visible = False
                mnbReplaceSpeciesInMethodData.Visible = False
            Else
                mndSpecies.Visible = True
                MyBase.ShowDeleteMenuButton = True
                MyBase.ShowDeleteMenuButton = True
                mnbAddAuxSpecies.Visible = True
                mnbAddFromMaster.Visible = True
                mnbAddUnknowns.Visible = True
                mnbIdentifyUnknown.Visible = True
                mnbImport.Visible = True
                mnbReplaceSpeciesInMethodData.Visible = True
            End If

            If MyBase.VerifySwitch() = True Then
                ' A new LocalSpecies_Builder is made each time, so the list shows the current
                ' state of the local species table.
                MyBase.SetBuilderControl(New LocalSpecies_Builder())
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region

#Region "Event Handlers"
    Private Sub mndSpecies_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mndSpecies.Activate
        Try
            mndSpecies.Show()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' The wait cursor is set before the dialog is built, and the Finally block puts the default
    ''' cursor back even when the dialog throws.
    ''' </summary>
    Private Sub mnbAddFromMaster_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAddFromMaster.Activate
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Dim objSpeciesCreator As New LocalSpecies_Creator()
            objSpeciesCreator.ShowDialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Adds a user species in two linked steps: an AuxSpecies row, then a LocalSpecies row that
    ''' points to it through the GUID AddAuxSpecies returns. The new row is then selected in the
    ''' LocalSpecies_Builder, so that builder must be the one on screen.
    ''' </summary>
    Private Sub mnbAddAuxSpecies_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAddAuxSpecies.Activate
        Try
            Dim AUXGuid As Guid = AddAuxSpecies()
            AddLocalSpeciesWithAux(AUXGuid)
            CType(GetBuilderControl, LocalSpecies_Builder).SetCurrentLastRow()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
    Private Sub mnbAddUnknowns_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbAddUnknowns.Activate
        Try
            Dim dlgAddUnknowns As New SpeciesAddUnknowns()
            dlgAddUnknowns.ShowDialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Only a local species that carries an AuxSpecies GUID (a user-added species) can be
    ''' identified against the master list. Rows without one are refused with a message before the
    ''' creator dialog opens.
    ''' </summary>
    Private Sub mnbIdentifyUnknown_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbIdentifyUnknown.Activate
        Try
            If GetBuilderControl Is Nothing Then Return
            If GetBuilderControl.CurrentEditRow Is Nothing Then Return
            ' CurrentEditRow is cast to LocalSpeciesRow, so this handler expects the local species
            ' builder to be shown; the two guards above only rule out a missing builder or a
            ' missing row.
            Dim SpeciesRow As PELTALINDataSet.LocalSpeciesRow = CType(GetBuilderControl.CurrentEditRow, PELTALINDataSet.LocalSpeciesRow)
            If SpeciesRow.IsLocalSpecies_AuxSpeciesGUIDNull() Then
                Windows.Forms.MessageBox.Show("You may only identify a user added species." & Environment.NewLine & _
                                              "This species is already associated with a species in the master list.", _
                                              "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Return
            End If

            Dim objSpeciesCreator As New LocalSpecies_Creator(SpeciesRow)
            objSpeciesCreator.ShowDialog()
            ' Refreshes the builder's current row after the dialog closes, so the grid shows
            ' whatever the creator changed on SpeciesRow.
            CType(GetBuilderControl, LocalSpecies_Builder).RefreshCurrentRow()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub mnbReplaceSpeciesInMethodData_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbReplaceSpeciesInMethodData.Activate
        Try
            Dim dlgSpeciesReplacement As New SpeciesReplacement()
            dlgSpeciesReplacement.ShowDialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a standalone DataSet holding the five tables that ImportLocalSpecies reads back:
    ''' local species, aux species, schema version, pick lists and their many-to-many link table.
    ''' MissingSchemaAction.Add makes Merge copy each table's schema along with its rows.
    ''' </summary>
    Private Sub mnbExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExport.Activate
        Dim objData As New DataSet
        Try
            objData.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies, True, MissingSchemaAction.Add)
            objData.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies, True, MissingSchemaAction.Add)
            ' The Schema_Version table is exported so the import can reject files whose schema
            ' name or version differs from the running database.
            objData.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.Schema_Version, True, MissingSchemaAction.Add)
            objData.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList, True, MissingSchemaAction.Add)
            objData.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList, True, MissingSchemaAction.Add)

            ' The helper's Boolean result decides which message the user sees; errors inside the
            ' merge are logged and no message is shown.
            If Export_Helpers.ExportLocalSpeciesToFile(objData) Then
                MsgBox("Local Species list successfully exported.", MsgBoxStyle.OkOnly, "Export Species")
            Else
                MsgBox("Local Species list not exported.", MsgBoxStyle.OkOnly, "Export Species")
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Puts a fresh LocalSpecies_Builder in place first, because ImportLocalSpecies ends by calling
    ''' Save_Changes or Cancel_Changes on whatever builder the pane holds.
    ''' </summary>
    Private Sub mnbImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbImport.Activate
        Try
            If MyBase.VerifySwitch() = True Then
                MyBase.SetBuilderControl(New LocalSpecies_Builder())
                Dim RowSchemaVers As PELTALINDataSet.Schema_VersionRow
                ' The loop keeps the last Schema_Version row, so with several rows the last one is
                ' compared with the file.
                For Each row As PELTALINDataSet.Schema_VersionRow In My.Application.CurrentPELTALINDataInstance.DataSet.Schema_Version.Rows
                    RowSchemaVers = row
                Next
                ImportLocalSpecies(My.Application.CurrentPELTALINDataInstance.DataSet, RowSchemaVers)
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property CurrentEditRow() As DataRow
        Get
            Return _CurrentEditRow
        End Get
    End Property
    ''' <summary>
    ''' Exposes the pick list row that limits the reports, typed as a plain DataRow.
    ''' </summary>
    Public ReadOnly Property CurrentSpeciesListRow() As DataRow
        Get
            Return _CurrentSpeciesPickListRow
        End Get
    End Property
#End Region

#Region "Misc Functions"
    ''' <summary>
    ''' Creates and adds a minimal unlisted AuxSpecies row for the current registration unit with
    ''' the undefined life form and the placeholder symbol "XXXX", and returns its new GUID. If
    ''' anything throws, the error is logged and Guid.Empty is returned, since Nothing for a Guid is
    ''' its empty value.
    ''' </summary>
    Private Function AddAuxSpecies() As Guid
        Try
            Dim auxRow As PELTALINDataSet.AuxSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.NewAuxSpeciesRow()
            Dim auxGuid As Guid = System.Guid.NewGuid()
            With auxRow
                .AuxSpecies_GUID = auxGuid
                .AuxSpecies_DefaultLifeFormGUID = My.Application.gbl_UndefinedLifeFormGUID
                .AuxSpecies_IsUnknown = False
                .AuxSpecies_IsUnlisted = True
                .AuxSpecies_NotBiological = False
                .AuxSpecies_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID
                .AuxSpecies_Symbol = "XXXX"
            End With
            My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.AddAuxSpeciesRow(auxRow)

            Return auxGuid
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Adds a user-added LocalSpecies row that points to the given AuxSpecies GUID. It uses the
    ''' same "XXXX" placeholder symbol and undefined life form as the aux row, and sets every flag
    ''' to False except UserAdded.
    ''' </summary>
    Private Sub AddLocalSpeciesWithAux(ByVal AuxSpeciesGUID As Guid)

        Try
            Dim LocalRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.NewLocalSpeciesRow()
            With LocalRow
                .LocalSpecies_GUID = System.Guid.NewGuid()
                .LocalSpecies_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID
                .LocalSpecies_AuxSpeciesGUID = AuxSpeciesGUID
                .LocalSpecies_Symbol = "XXXX"
                .LocalSpecies_PreferedLifeForm_GUID = My.Application.gbl_UndefinedLifeFormGUID
                .LocalSpecies_UserAdded = True
                .LocalSpecies_Nativity = False
                .LocalSpecies_Invasive = False
                .LocalSpecies_Cultural = False
                .LocalSpecies_Concern = False
                .LocalSpecies_Retired = False

            End With
            My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.AddLocalSpeciesRow(LocalRow)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Private Sub ChangeMenuItemEnabled()
        Try
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Private Sub ChangeHeaderControlText()
        Try
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Imports an exported local species XML file into PELTALINDataSet. Every imported row gets a
    ''' new GUID and the current registration unit. Species and pick lists already present are
    ''' skipped, new ones are copied in, and pick list links are rebuilt by matching species
    ''' symbols. The changes are kept only if the user clicks OK in the summary box.
    ''' </summary>
    Public Sub ImportLocalSpecies(ByVal PELTALINDataSet As PELTALINDataSet, ByVal SchemaVersion_Row As PELTALINDataSet.Schema_VersionRow)
        Dim dlgOpen As New OpenFileDialog
        Dim ds As DataSet
        Dim newRow, importRow, speciesPickListRow As DataRow
        Dim origAuxSppGUID, newAuxSppGUID As Guid
        Dim aux_rows(), ls_rows() As DataRow
        Dim sb As New Text.StringBuilder
        Dim numPlants As Integer
        Dim numUsers As Integer
        Dim numAlreadyPlants As Integer
        Dim numAlreadyUsers As Integer
        Dim pickListGUIDs As New List(Of Guid)
        Dim ctl As Windows.Forms.Control
        Dim strSymbol As String = "'"
        Dim lsSymbols As List(Of String)
        Dim intDupSymbols As Integer
        Try
            dlgOpen.Filter = "XML file (*.xml)|*.xml"
            dlgOpen.InitialDirectory = ""

            If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ds = XMLTools.ReadXML(dlgOpen.FileName)
            Else
                Return
            End If

            ' Takes the first Schema_Version row of the file as its version stamp; the running
            ' database's values come from SchemaVersion_Row.
            importRow = ds.Tables(PELTALINDataSet.Schema_Version.TableName).Rows(0)
            If importRow Is Nothing Then
                System.Windows.Forms.MessageBox.Show("The file you are importing does not appear to be an PELTALIN local species export file." & System.Environment.NewLine & _
                                                            "This file cannot be imported.", "Import Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Return
            End If
            ' The file is refused when either its schema version or its schema name differs
            ' from the running ones, so both must match to let it through. Like treats the running
            ' values as patterns, so characters such as *, ? or # in them act as wildcards.
            If Not CStr(importRow(PELTALINDataSet.Schema_Version.Schema_VersionColumn.ColumnName)) Like SchemaVersion_Row.Schema_Version Or Not CStr(importRow(PELTALINDataSet.Schema_Version.Schema_NameColumn.ColumnName)) Like SchemaVersion_Row.Schema_Name Then
                System.Windows.Forms.MessageBox.Show("The file you are importing appears to be from a different PELTALIN version." & Environment.NewLine & _
                                                 "Current Running Version : " & CType(PELTALINDataSet.Schema_Version.Rows(0), PELTALINDataSet.Schema_VersionRow).Schema_Name & " > " & CType(PELTALINDataSet.Schema_Version.Rows(0), PELTALINDataSet.Schema_VersionRow).Schema_Version & Environment.NewLine & _
                                                 "Import File Version : " & CStr(importRow(PELTALINDataSet.Schema_Version.Schema_NameColumn.ColumnName)) & " > " & CStr(importRow(PELTALINDataSet.Schema_Version.Schema_VersionColumn.ColumnName)) & Environment.NewLine & _
                                                "Please upgrade the PELTALIN database this file was exported from and export again.", "Incorrect Version", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Return
            End If

            '{MMID}{LocalSpeciesID}{SpeciesPickListID}
            ds.Tables(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.TableName).Columns.Add("Symbol", GetType(String))
            ds.Relations.Add("LS_MM_FK", _
                              ds.Tables(PELTALINDataSet.LocalSpecies.TableName).Columns(PELTALINDataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName), _
                              ds.Tables(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.TableName).Columns(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn.ColumnName), _
                              True)
            For Each row As DataRow In ds.Tables(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.TableName).Rows
                row("Symbol") = row.GetParentRow("LS_MM_FK")(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
            Next
            ' Each AuxSpecies row gets a new GUID, and every imported LocalSpecies row that
            ' pointed to the old GUID is repointed. That keeps the aux-to-local link inside the
            ' file while avoiding GUID clashes with the target.
            For Each auxRow As DataRow In ds.Tables(PELTALINDataSet.AuxSpecies.TableName).Rows
                auxRow(PELTALINDataSet.AuxSpecies.AuxSpecies_RegistrationUnitGUIDColumn.ColumnName) = My.Application.gbl_RegistrationUnitGUID
                origAuxSppGUID = auxRow(PELTALINDataSet.AuxSpecies.AuxSpecies_GUIDColumn.ColumnName)
                newAuxSppGUID = System.Guid.NewGuid
                auxRow(PELTALINDataSet.AuxSpecies.AuxSpecies_GUIDColumn.ColumnName) = newAuxSppGUID
                ' Comparing a Guid with Nothing compares it with Guid.Empty, so rows with an empty
                ' aux GUID get a new GUID but no LocalSpecies rows are looked up for them.
                If origAuxSppGUID <> Nothing Then
                    ls_rows = ds.Tables(PELTALINDataSet.LocalSpecies.TableName).Select(Utilities.DataViewTools.GetFilterStringByGuid(PELTALINDataSet.LocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn.ColumnName, origAuxSppGUID))
                    For Each lsRow As DataRow In ls_rows
                        lsRow(PELTALINDataSet.LocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn.ColumnName) = newAuxSppGUID
                    Next
                End If
            Next

            ' Local species get new GUIDs only after the aux repointing above, which selects rows
            ' by their aux GUID column, not their own GUID.
            For Each lsRow As DataRow In ds.Tables(PELTALINDataSet.LocalSpecies.TableName).Rows
                lsRow(PELTALINDataSet.LocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn.ColumnName) = My.Application.gbl_RegistrationUnitGUID
                lsRow(PELTALINDataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName) = System.Guid.NewGuid
            Next
            For Each speciesPickListRow In ds.Tables(PELTALINDataSet.SpeciesPickList.TableName).Rows
                speciesPickListRow(PELTALINDataSet.SpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn.ColumnName) = My.Application.gbl_RegistrationUnitGUID
                ' The names origAuxSppGUID and newAuxSppGUID are reused here for the pick list's
                ' old and new GUIDs; the link rows that named the old pick list GUID are moved to
                ' the new one.
                origAuxSppGUID = speciesPickListRow(PELTALINDataSet.SpeciesPickList.SpeciesPickList_GUIDColumn.ColumnName)
                newAuxSppGUID = System.Guid.NewGuid
                speciesPickListRow(PELTALINDataSet.SpeciesPickList.SpeciesPickList_GUIDColumn.ColumnName) = newAuxSppGUID
                aux_rows = ds.Tables(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.TableName).Select(Utilities.DataViewTools.GetFilterStringByGuid(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName, origAuxSppGUID))
                For Each auxRow As DataRow In aux_rows '{MMID}{LocalSpeciesID}{SpeciesPickListID}
                    auxRow(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName) = newAuxSppGUID
                Next
            Next
            'FILTER LOCALSPECIES LIST AND LOCATE ROWS THAT ARE ALREADY IN NEW LOCAL DATABASE FILE
            For Each row As DataRow In ds.Tables(PELTALINDataSet.LocalSpecies.TableName).Rows
                sb = New Text.StringBuilder
                ' A species with no master GUID is matched to the target only by symbol. A
                ' master-based species matches on the master GUID or on the symbol. Single quotes
                ' in symbols are doubled so the Select filter stays valid.
                If TypeOf (row(PELTALINDataSet.LocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn.ColumnName)) Is DBNull Then
                    ' The counters first count every row as already present and are moved to the
                    ' added counts when no match is found. For example, 5 rows without a master
                    ' GUID, 2 of them matched, each carrying an aux GUID, end as numAlreadyUsers 2
                    ' and numUsers 3.
                    numAlreadyUsers += 1
                    sb.Append(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
                    sb.Append(" = '")
                    sb.Append(row(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName).ToString.Replace("'", "''"))
                    sb.Append("'")
                Else
                    numAlreadyPlants += 1
                    sb.Append("(")
                    sb.Append(Utilities.DataViewTools.GetFilterStringByGuid(PELTALINDataSet.LocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn.ColumnName, CType(row(PELTALINDataSet.LocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn.ColumnName), Guid)))
                    sb.Append(") OR (")
                    sb.Append(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
                    sb.Append(" = '")
                    sb.Append(row(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName).ToString.Replace("'", "''"))
                    sb.Append("')")
                End If
                ls_rows = PELTALINDataSet.LocalSpecies.Select(sb.ToString)
                ' A species is copied only when nothing in the target matches. Columns are copied
                ' by name when both tables have them, so columns found in only one table are
                ' ignored.
                If ls_rows.Length = 0 Then ' NOT IN NEW LOCAL DB FILE.  ADD IT.
                    newRow = PELTALINDataSet.LocalSpecies.NewRow()
                    For Each col As DataColumn In PELTALINDataSet.LocalSpecies.Columns
                        If newRow.Table.Columns.Contains(col.ColumnName) And row.Table.Columns.Contains(col.ColumnName) Then
                            newRow(col.ColumnName) = row(col.ColumnName)
                        End If
                    Next
                    Dim lsNewRow As DataRow = newRow
                    ' The "added" counter is picked by whether the row has an AuxSpecies GUID,
                    ' while the earlier "already" counter was picked by whether it had a master
                    ' GUID.
                    If Not TypeOf (row(PELTALINDataSet.LocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn.ColumnName)) Is DBNull Then
                        numUsers += 1
                        numAlreadyUsers -= 1
                        ' The aux rows the new species depends on are added before the
                        ' LocalSpecies row at the end of this block, so the parent row exists when
                        ' the child row is added under the dataset's relations.
                        For Each auxRow In ds.Tables(PELTALINDataSet.AuxSpecies.TableName).Select(Utilities.DataViewTools.GetFilterStringByGuid(PELTALINDataSet.AuxSpecies.AuxSpecies_GUIDColumn.ColumnName, CType(row(PELTALINDataSet.LocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn.ColumnName), Guid)))
                            newRow = PELTALINDataSet.AuxSpecies.NewRow()
                            For Each col As DataColumn In PELTALINDataSet.AuxSpecies.Columns
                                If newRow.Table.Columns.Contains(col.ColumnName) And auxRow.Table.Columns.Contains(col.ColumnName) Then
                                    newRow(col.ColumnName) = auxRow(col.ColumnName)
                                End If
                            Next
                            PELTALINDataSet.AuxSpecies.Rows.Add(newRow)
                        Next
                    Else
                        numPlants += 1
                        numAlreadyPlants -= 1
                    End If
                    PELTALINDataSet.LocalSpecies.Rows.Add(lsNewRow)
                End If
            Next

            ' Pick lists are matched by name. One that is missing is copied column by column and
            ' its new GUID is recorded, and the list of recorded GUIDs then limits which link rows
            ' are rebuilt below.
            For Each row As DataRow In ds.Tables(PELTALINDataSet.SpeciesPickList.TableName).Rows
                ls_rows = PELTALINDataSet.SpeciesPickList.Select(PELTALINDataSet.SpeciesPickList.SpeciesPickList_NameColumn.ColumnName & " = '" & row(PELTALINDataSet.SpeciesPickList.SpeciesPickList_NameColumn.ColumnName).ToString.Replace("'", "''") & "'")
                If ls_rows.Length = 0 Then ' NOT IN NEW LOCAL DB FILE.  ADD IT.
                    newRow = PELTALINDataSet.SpeciesPickList.NewRow()
                    For Each col As DataColumn In PELTALINDataSet.SpeciesPickList.Columns
                        newRow(col.ColumnName) = row(col.ColumnName)
                    Next
                    PELTALINDataSet.SpeciesPickList.Rows.Add(newRow)
                    pickListGUIDs.Add(row(PELTALINDataSet.SpeciesPickList.SpeciesPickList_GUIDColumn.ColumnName))
                End If
            Next

            lsSymbols = New List(Of String)
            ' Only link rows that belong to newly added pick lists are considered, so pick lists
            ' that already exist in the target keep their current members.
            Dim rowArray() As DataRow = ds.Tables(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.TableName).Select(DataViewTools.GetFilterStringByGuids(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName, pickListGUIDs, False))

            intDupSymbols = 0
            For Each row In rowArray
                ' The duplicate key is the pick list GUID text joined directly to the species
                ' symbol, so a species symbol listed twice in the same pick list in the file
                ' creates only one link; the same symbol in two pick lists gives two keys.
                strSymbol = row(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName).ToString & row("Symbol").ToString

                If lsSymbols.Contains(strSymbol) Then
                    intDupSymbols += 1
                    Continue For
                Else
                    lsSymbols.Add(strSymbol)
                End If

                ' The link is rebuilt by finding the target species with the same symbol. This
                ' works whether that species was just imported or already existed, because the
                ' imported species GUIDs do not exist in the target.
                Dim rowsFound() As DataRow = PELTALINDataSet.LocalSpecies.Select(PELTALINDataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName & " = '" & row("Symbol").ToString.Replace("'", "''") & "'")

                For Each rowMatch In rowsFound
                    newRow = PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.NewRow()
                    newRow(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn.ColumnName) = rowMatch(PELTALINDataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName)
                    newRow(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName) = row(PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName)
                    PELTALINDataSet.MM_LocalSpecies_SpeciesPickList.Rows.Add(newRow)
                    ' Only the first matching species is linked; if several target species share a
                    ' symbol, the rest are left out of the pick list.
                    Exit For
                Next

            Next

            ' The summary shows the four counters and the number of pick lists. Lines for
            ' already-present species and for pick lists appear only when their counts are above
            ' zero.
            sb = New Text.StringBuilder
            sb.Append("Adding " & numPlants.ToString & " PLANTS species.")
            sb.Append(Environment.NewLine & "Adding " & numUsers.ToString & " user species.")
            If numAlreadyPlants > 0 Then sb.Append(Environment.NewLine & numAlreadyPlants.ToString & " PLANTS species are already in the local list.")
            If numAlreadyUsers > 0 Then sb.Append(Environment.NewLine & numAlreadyUsers.ToString & " user species are already in the local list.")
            If pickListGUIDs.Count > 0 Then sb.Append(Environment.NewLine & "Adding " & pickListGUIDs.Count.ToString & " picklists.")
            sb.Append(Environment.NewLine & Environment.NewLine & "Click 'OK' to keep imported species.")
            sb.Append(Environment.NewLine & "Click 'Cancel' to leave the local species list unchanged.")

            ' Everything merged above stays pending in PELTALINDataSet until this choice: OK saves
            ' through the current builder, and Cancel rolls back through Cancel_Changes.
            If System.Windows.Forms.MessageBox.Show(sb.ToString, "Species Import Results", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                MyBase.GetBuilderControl.Save_Changes()

                If pickListGUIDs.Count > 0 Then
                    ' The pick list tree lives in the master pane, which is found by walking the
                    ' control tree. It is reloaded only when new pick lists were added, and it is
                    ' skipped when the master pane cannot be found.
                    ctl = GetMasterControl()
                    If ctl IsNot Nothing Then CType(ctl, SpeciesManagementMaster).ReloadSpeciesPickListTree()
                End If
            Else
                MyBase.GetBuilderControl.Cancel_Changes()
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            ' Runs on every path, including errors and early returns, so the dataset is left with
            ' constraint checking switched on.
            PELTALINDataSet.EnforceConstraints = True
        End Try
    End Sub

    ''' <summary>
    ''' Finds the SpeciesManagementMaster pane by going three parents up, taking the first child
    ''' control, and then looking up named controls in the navigation bar. A missing parent or name
    ''' makes the lookup throw or give Nothing; in both cases the function returns Nothing, and a
    ''' throw is also logged.
    ''' </summary>
    Private Function GetMasterControl() As Windows.Forms.Control
        Try
            Dim objControl As Windows.Forms.Control = Me.Parent.Parent.Parent.Controls(0).Controls("mainNavigationbar").Controls("nvpSpeciesManagement").Controls("uctSpeciesManagementMaster")
            If Not (objControl Is Nothing) Then
                If TypeOf (objControl) Is SpeciesManagementMaster Then
                    Return CType(objControl, SpeciesManagementMaster)
                End If
            End If

            Return Nothing
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Shows the full report; True ignores any selected pick list.
    ''' </summary>
    Private Sub mnbLocalSpeciesReport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbLocalSpeciesReport.Activate
        Try
            DisplayReport(True)
        Catch exp As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(exp, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes every local species as a comma-separated file. The header holds the report table's
    ''' column names, with Parent_ and PickList columns renamed, and each row lists the same columns
    ''' in the same order.
    ''' </summary>
    Private Sub mnbLocalSpeciesCSV_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbLocalSpeciesCSV.Activate
        'export all species as .csv after load dataset manually
        Dim ShowAll As Boolean = True
        Dim vbDel As String = ","
        Dim sw As System.IO.StreamWriter
        Try
            SaveFileDialogSppReportCSV.InitialDirectory = "C:\PELTALIN"
            SaveFileDialogSppReportCSV.Filter = "Microsoft Access (*.csv)|*.csv"

            If (SaveFileDialogSppReportCSV.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim strFileName As String = SaveFileDialogSppReportCSV.FileName
                ' Folder part of the chosen path, taken up to and including the last backslash.
                Dim strFolder As String = SaveFileDialogSppReportCSV.FileName.Substring(0, SaveFileDialogSppReportCSV.FileName.LastIndexOf("\") + 1)

                Dim ds As FFIspeciesDataSet = LoadSpeciesForReportDataSet(ShowAll)
                Dim dt As DataTable = ds.LocalSpeciesForReport

                sw = New System.IO.StreamWriter(strFileName)
                Dim strDelim As String = ""
                Dim strFieldname As String = ""
                Dim sb As New System.Text.StringBuilder
                Dim sbval As New System.Text.StringBuilder

                ' Renames the Parent_* columns to MasterSpecies_* and PickList to ReportType in
                ' the header only; the data columns stay in table order, so header and values line
                ' up.
                For Each col As DataColumn In dt.Columns
                    strFieldname = col.ColumnName
                    '
                    'replace field names for parent columns 
                    If strFieldname = "Parent_ScientificName" Then
                        strFieldname = "MasterSpecies_ScientificName"
                    ElseIf strFieldname = "Parent_ITIS_TSN" Then
                        strFieldname = "MasterSpecies_ITIS_TSN"
                    ElseIf strFieldname = "Parent_Genus" Then
                        strFieldname = "MasterSpecies_Genus"
                    ElseIf strFieldname = "Parent_Family" Then
                        strFieldname = "MasterSpecies_Family"
                    ElseIf strFieldname = "Parent_NotBiological" Then
                        strFieldname = "MasterSpecies_NotBiolgoical"
                    ElseIf strFieldname = "PickList" Then
                        strFieldname = "ReportType"
                    End If

                    sb.Append(strDelim).Append(strFieldname)
                    strDelim = vbDel
                Next

                sw.WriteLine(sb.ToString)

                For Each row As DataRow In dt.Rows
                    strDelim = ""
                    sb = New System.Text.StringBuilder
                    sbval = New System.Text.StringBuilder

                    For Each col As DataColumn In dt.Columns
                        ' sbval is emptied for each field, so the Replace calls below act only on
                        ' the current field's text.
                        sbval.Remove(0, sbval.Length)
                        Dim strfind As String = Char.ConvertFromUtf32(34) 'double quote
                        Dim strReplace As String = (Char.ConvertFromUtf32(34) & Char.ConvertFromUtf32(34))
                        Dim strfieldvalue As String
                        If Not IsDBNull(row(col.ColumnName)) Then
                            ' Embedded double quotes are doubled, the usual CSV escape; for
                            ' example, a value 5" tall becomes 5"" tall before the field is
                            ' wrapped in quotes.
                            strfieldvalue = CStr(row(col.ColumnName)).Replace(strfind, strReplace)
                        Else
                            strfieldvalue = ""
                        End If

                        'replace line feeds with spaces and quote string values
                        If col.DataType.ToString = "System.String" Then
                            sbval.Append(Char.ConvertFromUtf32(34)).Append(strfieldvalue).Replace(Char.ConvertFromUtf32(10), " ").Replace(Char.ConvertFromUtf32(13), " ").Append(Char.ConvertFromUtf32(34))
                        Else
                            sbval.Append(strfieldvalue).Replace(Char.ConvertFromUtf32(10), " ").Replace(Char.ConvertFromUtf32(13), " ")
                        End If

                        sb.Append(strDelim).Append(sbval)
                        strDelim = vbDel
                    Next

                    sw.WriteLine(sb.ToString)
                Next

            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            ' The writer is closed in Finally so the file is released even when a row fails to
            ' convert; it is Nothing when the dialog was cancelled.
            If Not (sw Is Nothing) Then
                sw.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the report rows and opens SpeciesReportDisplay on the embedded report definition. With
    ''' ShowAll the full table is passed; otherwise the selected pick list's name is passed as well,
    ''' and no display is built when no pick list is selected.
    ''' </summary>
    Private Sub DisplayReport(ByVal ShowAll As Boolean)
        Dim sb As New Text.StringBuilder
        Try
            Dim ds As FFIspeciesDataSet = LoadSpeciesForReportDataSet(ShowAll)
            Dim dt As DataTable = ds.LocalSpeciesForReport
            Dim x As PELTALIN.DataCapture.WinControls.Species.SpeciesReportDisplay
            ' This string is the embedded resource name of the report definition that
            ' SpeciesReportDisplay loads.
            sb.Append("PELTALIN.DataCapture.SpeciesReport.rdlc")
            If ShowAll Then
                x = New PELTALIN.DataCapture.WinControls.Species.SpeciesReportDisplay(sb.ToString, dt)
            Else
                If Not _CurrentSpeciesPickListRow Is Nothing Then
                    x = New PELTALIN.DataCapture.WinControls.Species.SpeciesReportDisplay(sb.ToString, dt, _CurrentSpeciesPickListRow.SpeciesPickList_Name)
                End If
            End If
            x.Show()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the flat report dataset from LocalSpecies. When PrintAll is set or no pick list is
    ''' selected, it uses all species; otherwise it uses only the species linked to
    ''' _CurrentSpeciesPickListRow in the link table.
    ''' </summary>
    Private Function LoadSpeciesForReportDataSet(ByVal PrintAll As Boolean) As FFIspeciesDataSet
        Try
            Dim LocalSpeciesRows() As PELTALINDataSet.LocalSpeciesRow
            If PrintAll = True Or _CurrentSpeciesPickListRow Is Nothing Then
                LocalSpeciesRows = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select
            Else
                ' The pick list's link rows are selected by comparing the GUID column with the
                ' GUID's string form, and their local species GUIDs are then used to filter
                ' LocalSpecies.
                Dim mmRows() As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Select(My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName & " = '" & _CurrentSpeciesPickListRow.SpeciesPickList_GUID.ToString & "'")
                Dim pickListRowGuids As List(Of Guid) = New List(Of Guid)
                For Each ms As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow In mmRows
                    pickListRowGuids.Add(ms.MM_LocalSpecies_GUID)
                Next
                Dim sb As New Text.StringBuilder
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, pickListRowGuids, False))
                LocalSpeciesRows = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select(sb.ToString)
            End If

            Dim ds As New FFIspeciesDataSet
            For Each row As PELTALINDataSet.LocalSpeciesRow In LocalSpeciesRows
                Dim insertRow As FFIspeciesDataSet.LocalSpeciesForReportRow = ds.LocalSpeciesForReport.NewLocalSpeciesForReportRow
                With insertRow
                    ' Optional values are copied only when they are not null, because reading a
                    ' null column through a typed row property throws; columns left unset stay
                    ' DBNull in the report row.
                    If Not row.IsLocalSpecies_CommentNull Then .LocalSpecies_Comment = row.LocalSpecies_Comment
                    If Not row.IsLocalSpecies_CommonNameNull Then .LocalSpecies_CommonName = row.LocalSpecies_CommonName
                    .LocalSpecies_Concern = row.LocalSpecies_Concern
                    .LocalSpecies_Cultural = row.LocalSpecies_Cultural
                    If Not row.IsLocalSpecies_DescriptionNull Then .LocalSpecies_Description = row.LocalSpecies_Description
                    .LocalSpecies_Invasive = row.LocalSpecies_Invasive
                    If Not row.IsLocalSpecies_LifeCycleNull Then
                        .LocalSpecies_LifeCycle = row.LocalSpecies_LifeCycle
                    End If

                    .LocalSpecies_Nativity = row.LocalSpecies_Nativity
                    If Not row.IsLocalSpecies_PreferedLifeForm_GUIDNull Then
                        ' The life form name comes through the LU_LifeForm_LocalSpecies_FK parent
                        ' relation, so the report shows a name instead of the stored GUID.
                        .LocalSpecies_PreferedLifeForm = (CType(row.GetParentRow("LU_LifeForm_LocalSpecies_FK"), PELTALINDataSet.LU_LifeFormRow)).LU_LifeForm_Name
                    End If
                    .LocalSpecies_Retired = row.LocalSpecies_Retired
                    .LocalSpecies_GUID = Convert.ToString(row.LocalSpecies_GUID)
                    If Not row.IsLocalSpecies_SymbolNull Then
                        .LocalSpecies_Symbol = row.LocalSpecies_Symbol
                    End If

                    .LocalSpecies_UserAdded = row.LocalSpecies_UserAdded
                    If Not row.IsLocalSpecies_UV1Null Then .LocalSpecies_UV1 = row.LocalSpecies_UV1
                    If Not row.IsLocalSpecies_UV2Null Then .LocalSpecies_UV2 = row.LocalSpecies_UV2
                    If Not row.IsLocalSpecies_UV3Null Then .LocalSpecies_UV3 = row.LocalSpecies_UV3

                    ' The Parent_* taxonomy fields come from the master species when the row has a
                    ' master GUID, and from its AuxSpecies row only when it has no master GUID but
                    ' has an aux GUID. A row with neither leaves them empty.
                    If Not row.IsLocalSpecies_MasterSpeciesGUIDNull() Then
                        Dim MS As PELTALINDataSet.MasterSpeciesRow = CType(row.GetParentRow("MasterSpecies_LocalSpecies_FK"), PELTALINDataSet.MasterSpeciesRow)
                        ' The master parent row is checked for Nothing before use; the aux parent
                        ' row below is used without that check.
                        If Not MS Is Nothing Then
                            If Not MS.IsMasterSpecies_FamilyNull Then .Parent_Family = MS.MasterSpecies_Family
                            If Not MS.IsMasterSpecies_GenusNull Then .Parent_Genus = MS.MasterSpecies_Genus
                            If Not MS.IsMasterSpecies_ITIS_TSNNull Then .Parent_ITIS_TSN = CStr(MS.MasterSpecies_ITIS_TSN)
                            .Parent_NotBiological = MS.MasterSpecies_NotBiological
                            If Not MS.IsMasterSpecies_ScientificNameNull Then .Parent_ScientificName = MS.MasterSpecies_ScientificName
                        End If
                    ElseIf Not row.IsLocalSpecies_AuxSpeciesGUIDNull() Then
                        Dim AS1 As PELTALINDataSet.AuxSpeciesRow = CType(row.GetParentRow("AuxSpecies_LocalSpecies_FK"), PELTALINDataSet.AuxSpeciesRow)
                        If Not AS1.IsAuxSpecies_FamilyNull Then .Parent_Family = AS1.AuxSpecies_Family
                        If Not AS1.IsAuxSpecies_GenusNull Then .Parent_Genus = AS1.AuxSpecies_Genus
                        If Not AS1.IsAuxSpecies_ITIS_TSNNull Then .Parent_ITIS_TSN = CStr(AS1.AuxSpecies_ITIS_TSN)
                        .Parent_NotBiological = AS1.AuxSpecies_NotBiological
                        If Not AS1.IsAuxSpecies_ScientificNameNull Then .Parent_ScientificName = AS1.AuxSpecies_ScientificName
                    End If
                    If Not _CurrentSpeciesPickListRow Is Nothing Then .PickList = _CurrentSpeciesPickListRow.SpeciesPickList_Name
                    ' This block always sets PickList, replacing the value set just above. A full
                    ' report reads "AdminUnit: " plus the unit name and " - Full Species Report";
                    ' a pick list report puts the pick list name before " Picklist Species
                    ' Report".
                    If PrintAll = True Then
                        .PickList = "AdminUnit: " & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & " - Full Species Report"
                    Else
                        If _CurrentSpeciesPickListRow Is Nothing Then
                            .PickList = " Picklist Species Report"
                        Else
                            .PickList = "AdminUnit: " & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & " " & _CurrentSpeciesPickListRow.SpeciesPickList_Name & " Picklist Species Report"
                        End If

                    End If

                End With
                ds.LocalSpeciesForReport.AddLocalSpeciesForReportRow(insertRow)
            Next

            Return ds

        Catch ex As Exception
            ' On error the failure is logged and the function returns Nothing, so callers then
            ' fail on ds.LocalSpeciesForReport and log again in their own Catch.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region

End Class
End Namespace
