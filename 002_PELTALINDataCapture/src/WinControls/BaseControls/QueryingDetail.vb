' Hosts a QueryBuilder inside pnlBase and keeps a combo box of saved query files (*.fsq) for the
' current registration unit, so queries can be saved, reopened and deleted. A saved file is a
' DataSet written as XML: the master pane tables from the QueryingMaster plus every table the
' builder reports. Selecting a file reads it back and pushes each table into the master and the
' builder, then re-runs the query. setQueryingMaster must run before saving or applying, because
' both read _QueryingMaster. The builder is always found again by the name "QueryBuilder" inside
' pnlBase rather than kept in a field.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.WinControls.Querying

Namespace WinControls.BaseControls
''' <summary>
''' Detail pane that owns the query builder, the saved-query combo and the run, export, clear, save
''' and delete buttons.
''' </summary>
Public Class QueryingDetail

    ''' <summary>
    ''' Row the current builder was created with, or Nothing when it was built without one;
    ''' btnClear_Activate uses it to rebuild the same kind of builder.
    ''' </summary>
    Private _ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow

    ''' <summary>
    ''' Supplies the master pane DataSet for saving and receives the project unit selection when
    ''' applying; it is Nothing until setQueryingMaster is called.
    ''' </summary>
    Private _QueryingMaster As QueryingMaster

#Region "Initialize"
    ''' <summary>
    ''' Returns the master given to setQueryingMaster, or Nothing if that has not been called yet.
    ''' </summary>
    Public Function getQueryingMaster() As QueryingMaster
        Return _QueryingMaster
    End Function

    ''' <summary>
    ''' Stores the master, fills the combo, then attaches the selection handler.
    ''' </summary>
    Public Sub setQueryingMaster(ByVal queryingMaster As QueryingMaster)
        _QueryingMaster = queryingMaster
        ' The list is filled before the handler is attached, so filling the combo does not apply a
        ' saved query.
        Call LoadQueryFiles()
        ' The handler is added by hand, not with Handles, so cboQueryFiles_SelectedIndexChanged
        ' can detach and reattach it while it resets the index.
        AddHandler Me.cboQueryFiles.ComboBox.SelectedIndexChanged, AddressOf Me.cboQueryFiles_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from the files in the saved queries folder that belong to the current
    ''' registration unit. Each file name is turned back into the name the user typed.
    ''' </summary>
    Public Sub LoadQueryFiles()
        Try

            ' File prefix for this unit: the GUID with dashes changed to underscores, in upper
            ' case. For example, a GUID starting 1a2b3c4d-ef56 gives a prefix starting
            ' 1A2B3C4D_EF56.
            Dim projectUnit As String = My.Application.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper

            ' Makes sure the folder exists and grants the Everyone group Modify rights on it. Any
            ' failure is ignored, so the listing below is still attempted.
            Try
                IO.Directory.CreateDirectory(My.Application.gbl_SavedQueriesFolder)
                'Allow all users to have access to file
                Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                ' WorldSid is the well-known Everyone group; the rule allows Modify, which covers
                ' reading, writing and deleting.
                Dim dirSec As New System.Security.AccessControl.DirectorySecurity
                dirSec.AddAccessRule( _
                    New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                IO.Directory.SetAccessControl(My.Application.gbl_SavedQueriesFolder, dirSec)
            Catch ex As Exception
            End Try

            ' Stays Nothing if the folder cannot be read, which leaves the combo empty after the
            ' Clear below.
            Dim fileList() As String = Nothing
            Try
                ' Only files named "<prefix>_*.fsq" match, so queries saved under another
                ' registration unit are never listed.
                fileList = IO.Directory.GetFiles(My.Application.gbl_SavedQueriesFolder, projectUnit & "_*.fsq")
            Catch ex As Exception
            End Try
            ' The old entries are always removed, even when no files are found.
            Me.cboQueryFiles.Items.Clear()

            If fileList IsNot Nothing Then
                For fileIndex As Integer = 0 To fileList.Length - 1
                    ' A blank entry goes at index 0 only when at least one file exists. The
                    ' selection handler ignores index 0, so picking the blank applies nothing.
                    If fileIndex = 0 Then Me.cboQueryFiles.Items.Add("")
                    Dim fileInfo As New IO.FileInfo(fileList(fileIndex))
                    ' Reverses the naming used on save. For example, "1A2B..._My_Query.fsq" loses
                    ' ".fsq", loses the prefix and has underscores turned into spaces, giving "My
                    ' Query". Saving "My Query" again maps back to the same file.
                    Me.cboQueryFiles.Items.Add(fileInfo.Name.Replace(".fsq", "").Replace(projectUnit & "_", "").Replace("_", " "))
                Next
            End If
        Catch unAuthEx As UnauthorizedAccessException
            ' Tells the user which folder could not be read before logging; other errors are only
            ' logged.
            System.Windows.Forms.MessageBox.Show("Windows user does not have permission to read the saved query files from:" & Environment.NewLine & My.Application.gbl_SavedQueriesFolder)
            ExceptionHandling.LogExceptionInFunction(unAuthEx, False)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Builds a new QueryBuilder tied to the given project unit row, docks it into pnlBase and
    ''' remembers the row for rebuilding. It returns True once the builder is shown, and False when
    ''' VerifySwitch is False.
    ''' </summary>
    Public Function BuildQuery(ByRef ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow) As Boolean
        Try
            ' Nothing is built unless VerifySwitch is True.
            If Me.VerifySwitch Then
                'insert primary detail pane display method below
                Dim queryBuilder As QueryBuilder = New QueryBuilder(cboQueryFiles, ProjectUnitRow)
                ' Remembered so that btnClear_Activate can rebuild with the same row.
                _ProjectUnitRow = ProjectUnitRow

                ' Fill docking plus BringToFront places the new builder over anything else in
                ' pnlBase.
                queryBuilder.Dock = DockStyle.Fill
                Me.pnlBase.Controls.Add(queryBuilder)
                queryBuilder.BringToFront()

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' After an exception is logged the function ends without a Return, so the caller gets
            ' the default value, False.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same as the overload above, but the builder gets no project unit row.
    ''' </summary>
    Public Function BuildQuery() As Boolean
        Try
            If Me.VerifySwitch Then
                'insert primary detail pane display method below
                Dim queryBuilder As QueryBuilder = New QueryBuilder(cboQueryFiles)
                queryBuilder.Dock = DockStyle.Fill
                ' Cleared so that btnClear_Activate takes the no-row overload next time.
                _ProjectUnitRow = Nothing
                Me.pnlBase.Controls.Add(queryBuilder)
                queryBuilder.BringToFront()

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' An exception here is logged and the result falls back to False.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region

#Region "Actions"
    ''' <summary>
    ''' Asks the current builder to save its grid data. It does nothing when pnlBase or a control
    ''' named QueryBuilder is absent.
    ''' </summary>
    Private Sub btnExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Activate
        Try
            If Controls.Item("pnlBase") IsNot Nothing Then
                Dim queryBuilder As Control = Controls.Item("pnlBase").Controls.Item("QueryBuilder")
                ' The lookup is by control name, so it only finds the builder when that builder's
                ' Name is "QueryBuilder".
                If queryBuilder IsNot Nothing Then CType(queryBuilder, QueryBuilder).SaveGridDataInFile()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the pane by discarding the current builder and building a fresh one with the same row
    ''' as before, or with no row.
    ''' </summary>
    Private Sub btnClear_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Activate
        Try
            If Controls.Item("pnlBase") IsNot Nothing Then
                Dim queryBuilder As Control = Controls.Item("pnlBase").Controls.Item("QueryBuilder")
                ' Disposing a control also removes it from pnlBase, so the rebuild below leaves
                ' only one control named QueryBuilder.
                If queryBuilder IsNot Nothing Then queryBuilder.Dispose()

            End If
            ' Picks the overload from the remembered row. The row is only set by the row overload
            ' of BuildQuery, so the new builder matches the old one.
            If _ProjectUnitRow Is Nothing Then
                BuildQuery()
            Else
                BuildQuery(_ProjectUnitRow)
            End If


        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Public entry point to the same reset the Clear button performs.
    ''' </summary>
    Public Sub Clear()
        btnClear_Activate(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Runs the current builder's query. It relies on BuildQuery having already placed a control
    ''' named QueryBuilder in pnlBase.
    ''' </summary>
    Private Sub btnRunQuery_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRunQuery.Activate

        Dim queryBuilder As QueryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
        queryBuilder.QueryData()

    End Sub

    ''' <summary>
    ''' Saves the master pane selection and the builder's state as XML under the name typed in the
    ''' combo, then refreshes the list.
    ''' </summary>
    Private Sub btnSaveQuery_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveQuery.Activate
        Dim saveQueryFileName As String = ""
        Try
            ' An empty name stops the save before any file work, after asking the user for a name.
            If String.IsNullOrEmpty(cboQueryFiles.ComboBox.Text) Then
                MessageBox.Show("Please enter a name for this Query")
                Exit Sub
            End If

            Dim projectUnit As String = My.Application.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper

            'create dataset for saving Query selection
            Dim masterDataSet As DataSet = _QueryingMaster.SavedQueryMasterPaneDataSet
            Dim queryBuilder As QueryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            Dim queryBuilderDataSet As DataSet = queryBuilder.GetQueryBuilderDataSet()
            For Each table As DataTable In queryBuilderDataSet.Tables
                ' Each table is copied because a DataTable can belong to only one DataSet at a
                ' time, and the builder keeps the originals.
                masterDataSet.Tables.Add(table.Copy)
            Next

            ' Folder access is set up the same way as in LoadQueryFiles, and failures are ignored
            ' here as well.
            If Not String.IsNullOrEmpty(cboQueryFiles.ComboBox.Text) Then
                'create folder to save file 
                Try
                    IO.Directory.CreateDirectory(My.Application.gbl_SavedQueriesFolder)
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim dirSec As New System.Security.AccessControl.DirectorySecurity
                    dirSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.Directory.SetAccessControl(My.Application.gbl_SavedQueriesFolder, dirSec)
                Catch
                End Try

                ' Builds the file name as "<prefix>_<name with spaces as underscores>.fsq". For
                ' example, "Tree Cover" for prefix P becomes "P_Tree_Cover.fsq", which
                ' LoadQueryFiles lists again as "Tree Cover".
                saveQueryFileName = IO.Path.Combine(My.Application.gbl_SavedQueriesFolder, projectUnit & "_" & cboQueryFiles.ComboBox.Text.Replace(" ", "_") & ".fsq")
                ' WriteXml without a mode writes no inline schema, so ApplyQuery later has to
                ' infer the tables from the elements. An existing file with the same name is
                ' overwritten.
                masterDataSet.WriteXml(saveQueryFileName)

                ' After writing, the Everyone group gets Modify rights on the file itself.
                ' Failures are ignored because the file is already saved.
                Try
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim fileSec As New System.Security.AccessControl.FileSecurity
                    fileSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.File.SetAccessControl(saveQueryFileName, fileSec)
                Catch
                End Try
            End If

            Dim saveSelectedQueryName As String = cboQueryFiles.ComboBox.Text
            ' Reloading the list shows a newly saved name straight away.
            Call LoadQueryFiles()

        Catch unAuthEx As UnauthorizedAccessException
            ' The message shows the full path the save was aimed at. It is empty if the failure
            ' happened before that path was built.
            System.Windows.Forms.MessageBox.Show("Windows user does not have permission to save the query file:" & Environment.NewLine & saveQueryFileName)
            ExceptionHandling.LogExceptionInHandler(unAuthEx, False)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Reads the file named by the combo text and restores the saved selection, table by table,
    ''' into the master pane and the builder. It returns early if the text is empty or the file
    ''' cannot be read.
    ''' </summary>
    Private Sub ApplyQuery()
        Dim queryDataSet As DataSet = New DataSet

        Dim projectUnit As String = My.Application.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper

        Dim savedQueryFileName As String = ""
        Try
            ' The file name is derived from the combo text exactly as on save, so only a displayed
            ' name can be mapped back to its file.
            If Not String.IsNullOrEmpty(cboQueryFiles.ComboBox.Text) Then
                'create folder to save file 
                Try
                    IO.Directory.CreateDirectory(My.Application.gbl_SavedQueriesFolder)
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim dirSec As New System.Security.AccessControl.DirectorySecurity
                    dirSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.Directory.SetAccessControl(My.Application.gbl_SavedQueriesFolder, dirSec)
                Catch
                End Try

                savedQueryFileName = IO.Path.Combine(My.Application.gbl_SavedQueriesFolder, projectUnit & "_" & cboQueryFiles.ComboBox.Text.Replace(" ", "_") & ".fsq")
                ' Permission changes on the file are attempted before reading. If the file does
                ' not exist, the error is ignored here and surfaces in the read below.
                Try
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim fileSec As New System.Security.AccessControl.FileSecurity
                    fileSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.File.SetAccessControl(savedQueryFileName, fileSec)
                Catch
                End Try
            Else
                Exit Sub
            End If

            Try
                ' DTDs are prohibited and no resolver is set, so the reader processes only the
                ' document itself and fetches nothing outside it.
                Dim readerSettings As New Xml.XmlReaderSettings
                readerSettings.DtdProcessing = Xml.DtdProcessing.Prohibit
                readerSettings.XmlResolver = Nothing
                Using queryReader As Xml.XmlReader = Xml.XmlReader.Create(savedQueryFileName, readerSettings)
                    ' Without a stored schema, ReadXml infers the tables and string columns from
                    ' the element names in the file.
                    queryDataSet.ReadXml(queryReader)
                End Using
            Catch unAuthEx As UnauthorizedAccessException
                System.Windows.Forms.MessageBox.Show("Windows user does not have permission to read the saved query file " & savedQueryFileName & Environment.NewLine & unAuthEx.Message)
                ExceptionHandling.LogExceptionInFunction(unAuthEx, False)
                Exit Sub
            Catch ex As Exception
                ' Any other read failure, including a missing file, is shown and logged. The
                ' builder is then left untouched.
                System.Windows.Forms.MessageBox.Show("Windows user does not have permission to read the saved query file " & savedQueryFileName & " or file does not exist." & Environment.NewLine & ex.Message)
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Exit Sub 'Just exit queryBuilder may not be have access
            End Try

            ' The all-units flag is applied first, because the next check reads it back from the
            ' master.
            If queryDataSet.Tables.Item("AllProjectUnits") IsNot Nothing Then
                ' Only the first row's Selected value is used, and CType converts the inferred
                ' text to a Boolean.
                If queryDataSet.Tables.Item("AllProjectUnits").Rows.Count > 0 Then _QueryingMaster.SetAllProjectUnits(CType(queryDataSet.Tables.Item("AllProjectUnits").Rows.Item(0).Item("Selected"), Boolean))
            End If

            ' A saved list of project units is applied only when the saved selection was not "all
            ' units".
            If _QueryingMaster.GetAllProjectUnits = False Then
                If queryDataSet.Tables.Item("ProjectUnit") IsNot Nothing Then _QueryingMaster.SetProjectUnits(queryDataSet.Tables.Item("ProjectUnit"))
            End If

            ' Each remaining table is optional. A table that is missing or has no rows is skipped,
            ' and that setting stays as the builder currently has it.
            Dim queryBuilder As QueryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("Protocol") IsNot Nothing Then
                If queryDataSet.Tables.Item("Protocol").Rows.Count > 0 Then queryBuilder.SetProtocol(queryDataSet.Tables.Item("Protocol"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("Method") IsNot Nothing Then
                If queryDataSet.Tables.Item("Method").Rows.Count > 0 Then queryBuilder.SetMethod(queryDataSet.Tables.Item("Method"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MacroPlot_Type") IsNot Nothing Then
                If queryDataSet.Tables.Item("MacroPlot_Type").Rows.Count > 0 Then queryBuilder.SetMacroPlotTypes(queryDataSet.Tables.Item("MacroPlot_Type"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MacroPlot_Purpose") IsNot Nothing Then
                If queryDataSet.Tables.Item("MacroPlot_Purpose").Rows.Count > 0 Then queryBuilder.SetMacroPlotPurposes(queryDataSet.Tables.Item("MacroPlot_Purpose"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MacroPlot") IsNot Nothing Then
                If queryDataSet.Tables.Item("MacroPlot").Rows.Count > 0 Then queryBuilder.SetMacroPlots(queryDataSet.Tables.Item("MacroPlot"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SampleEvent_MaxDate") IsNot Nothing Then
                If queryDataSet.Tables.Item("SampleEvent_MaxDate").Rows.Count > 0 Then queryBuilder.SetSampleEvent_MaxDate(queryDataSet.Tables.Item("SampleEvent_MaxDate"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SampleEvent_MinDate") IsNot Nothing Then
                If queryDataSet.Tables.Item("SampleEvent_MinDate").Rows.Count > 0 Then queryBuilder.SetSampleEvent_MinDate(queryDataSet.Tables.Item("SampleEvent_MinDate"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MonitoringStatus") IsNot Nothing Then
                If queryDataSet.Tables.Item("MonitoringStatus").Rows.Count > 0 Then queryBuilder.SetMonitoringStatuses(queryDataSet.Tables.Item("MonitoringStatus"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("Species") IsNot Nothing Then
                If queryDataSet.Tables.Item("Species").Rows.Count > 0 Then queryBuilder.SetSpecies(queryDataSet.Tables.Item("Species"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("Genus") IsNot Nothing Then
                If queryDataSet.Tables.Item("Genus").Rows.Count > 0 Then queryBuilder.SetGenus(queryDataSet.Tables.Item("Genus"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("LU_LifeForm") IsNot Nothing Then
                If queryDataSet.Tables.Item("LU_LifeForm").Rows.Count > 0 Then queryBuilder.SetLifeForm(queryDataSet.Tables.Item("LU_LifeForm"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("LU_LifeCycle") IsNot Nothing Then
                If queryDataSet.Tables.Item("LU_LifeCycle").Rows.Count > 0 Then queryBuilder.SetLifeCycle(queryDataSet.Tables.Item("LU_LifeCycle"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("UsePicklist") IsNot Nothing Then
                If queryDataSet.Tables.Item("UsePicklist").Rows.Count > 0 Then queryBuilder.SetUsePicklist(queryDataSet.Tables.Item("UsePicklist"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SpeciesPicklist") IsNot Nothing Then
                If queryDataSet.Tables.Item("SpeciesPicklist").Rows.Count > 0 Then queryBuilder.SetSpeciesPicklist(queryDataSet.Tables.Item("SpeciesPicklist"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("LocalSpecies") IsNot Nothing Then
                If queryDataSet.Tables.Item("LocalSpecies").Rows.Count > 0 Then queryBuilder.SetLocalSpecies(queryDataSet.Tables.Item("LocalSpecies"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("ClassifyField") IsNot Nothing Then
                If queryDataSet.Tables.Item("ClassifyField").Rows.Count > 0 Then queryBuilder.SetClassifyField(queryDataSet.Tables.Item("ClassifyField"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("ClassifyGridTable") IsNot Nothing Then
                If queryDataSet.Tables.Item("ClassifyGridTable").Rows.Count > 0 Then
                    ' The classify grid is applied straight after it is set, before the field and
                    ' calculation tables that follow.
                    queryBuilder.SetClassifyGridTable(queryDataSet.Tables.Item("ClassifyGridTable"))
                    queryBuilder.ApplyClassify()
                End If
            End If

            ' The field lists for sample events, monitoring status, macro plots and species are
            ' restored in the order they were written.
            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SampleEventFields") IsNot Nothing Then
                If queryDataSet.Tables.Item("SampleEventFields").Rows.Count > 0 Then queryBuilder.SetSampleEventFields(queryDataSet.Tables.Item("SampleEventFields"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MonitoringStatusFields") IsNot Nothing Then
                If queryDataSet.Tables.Item("MonitoringStatusFields").Rows.Count > 0 Then queryBuilder.SetMonitoringStatusFields(queryDataSet.Tables.Item("MonitoringStatusFields"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MacroPlotFields") IsNot Nothing Then
                If queryDataSet.Tables.Item("MacroPlotFields").Rows.Count > 0 Then queryBuilder.SetMacroPlotFields(queryDataSet.Tables.Item("MacroPlotFields"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SpeciesFields") IsNot Nothing Then
                If queryDataSet.Tables.Item("SpeciesFields").Rows.Count > 0 Then queryBuilder.SetSpeciesFields(queryDataSet.Tables.Item("SpeciesFields"))
            End If

            ' The area, DBH and box settings restored next are calculation inputs, so they go in
            ' before any calculation table below runs a query.
            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcAreaLength") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcAreaLength").Rows.Count > 0 Then queryBuilder.SetCalcAreaLength(queryDataSet.Tables.Item("CalcAreaLength"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcAreaNumQuadTran") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcAreaNumQuadTran").Rows.Count > 0 Then queryBuilder.SetCalcAreaNumQuadTran(queryDataSet.Tables.Item("CalcAreaNumQuadTran"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcAreaNumTran") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcAreaNumTran").Rows.Count > 0 Then queryBuilder.SetCalcAreaNumTran(queryDataSet.Tables.Item("CalcAreaNumTran"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcAreaWidth") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcAreaWidth").Rows.Count > 0 Then queryBuilder.SetCalcAreaWidth(queryDataSet.Tables.Item("CalcAreaWidth"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcDBH2") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcDBH2").Rows.Count > 0 Then queryBuilder.SetCalcDBH2(queryDataSet.Tables.Item("CalcDBH2"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("CalcBoxes") IsNot Nothing Then
                If queryDataSet.Tables.Item("CalcBoxes").Rows.Count > 0 Then queryBuilder.SetCalcBoxes(queryDataSet.Tables.Item("CalcBoxes"))
            End If

            ' Group-by and sum selections are restored after all filters and inputs, just before
            ' the calculations.
            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("GroupBy") IsNot Nothing Then
                If queryDataSet.Tables.Item("GroupBy").Rows.Count > 0 Then queryBuilder.SetGroupBy(queryDataSet.Tables.Item("GroupBy"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SampleAttGroupBy") IsNot Nothing Then
                If queryDataSet.Tables.Item("SampleAttGroupBy").Rows.Count > 0 Then queryBuilder.SetSampleAttGroupBy(queryDataSet.Tables.Item("SampleAttGroupBy"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MethodAttGroupBy") IsNot Nothing Then
                If queryDataSet.Tables.Item("MethodAttGroupBy").Rows.Count > 0 Then queryBuilder.SetMethodAttGroupBy(queryDataSet.Tables.Item("MethodAttGroupBy"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("SampleAttSum") IsNot Nothing Then
                If queryDataSet.Tables.Item("SampleAttSum").Rows.Count > 0 Then queryBuilder.SetSampleAttSum(queryDataSet.Tables.Item("SampleAttSum"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("MethodAttSum") IsNot Nothing Then
                If queryDataSet.Tables.Item("MethodAttSum").Rows.Count > 0 Then queryBuilder.SetMethodAttSum(queryDataSet.Tables.Item("MethodAttSum"))
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            ' Each calculation table triggers a QueryData first, so the calculation setting is
            ' applied to freshly queried results. A file holding all four calculations therefore
            ' runs the query four times.
            If queryDataSet.Tables.Item("DensityCalculation") IsNot Nothing Then
                If queryDataSet.Tables.Item("DensityCalculation").Rows.Count > 0 Then
                    queryBuilder.QueryData()
                    queryBuilder.SetDensityCalculation(queryDataSet.Tables.Item("DensityCalculation"))
                End If
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            ' Cover, frequency and basal area use the same pattern as density: query first, then
            ' set the calculation.
            If queryDataSet.Tables.Item("CoverCalculation") IsNot Nothing Then
                If queryDataSet.Tables.Item("CoverCalculation").Rows.Count > 0 Then
                    queryBuilder.QueryData()
                    queryBuilder.SetCoverCalculation(queryDataSet.Tables.Item("CoverCalculation"))
                End If
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("FrequencyCalculation") IsNot Nothing Then
                If queryDataSet.Tables.Item("FrequencyCalculation").Rows.Count > 0 Then
                    queryBuilder.QueryData()
                    queryBuilder.SetFrequencyCalculation(queryDataSet.Tables.Item("FrequencyCalculation"))
                End If
            End If

            queryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
            If queryDataSet.Tables.Item("BasalAreaCalculation") IsNot Nothing Then
                If queryDataSet.Tables.Item("BasalAreaCalculation").Rows.Count > 0 Then
                    queryBuilder.QueryData()
                    queryBuilder.SetBasalAreaCalculation(queryDataSet.Tables.Item("BasalAreaCalculation"))
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen saved query, runs it, and then puts the combo back on the entry the user
    ''' picked.
    ''' </summary>
    Private Sub cboQueryFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Captured first, because the builder holds this same combo and applying or querying may
        ' move its selection.
        Dim saveIndex As Integer = cboQueryFiles.ComboBox.SelectedIndex
        ' Index 0 is the blank entry and -1 means no selection, so only a real file name, at index
        ' 1 or above, is applied.
        If saveIndex > 0 Then ApplyQuery()
        If Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder") IsNot Nothing Then
            If saveIndex > 0 Then
                Dim queryBuilder As QueryBuilder = CType(Me.Controls.Item("pnlBase").Controls.Item("QueryBuilder"), QueryBuilder)
                ' The query runs once more after applying, so the grid reflects the restored
                ' settings even when the file had no calculation tables.
                queryBuilder.QueryData()
            End If
        End If

        ' The handler is detached while the index is restored, so the restore does not re-enter
        ' this method and apply the file a second time.
        RemoveHandler Me.cboQueryFiles.ComboBox.SelectedIndexChanged, AddressOf Me.cboQueryFiles_SelectedIndexChanged
        Me.cboQueryFiles.ComboBox.SelectedIndex = saveIndex
        AddHandler Me.cboQueryFiles.ComboBox.SelectedIndexChanged, AddressOf Me.cboQueryFiles_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Removes the saved query named in the combo by renaming its .fsq file to .bak, then refreshes
    ''' the list.
    ''' </summary>
    Private Sub btnDeleteQuery_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteQuery.Activate
        Dim fileName As String = ""
        Try

            Dim projectUnit As String = My.Application.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper

            If Not String.IsNullOrEmpty(cboQueryFiles.ComboBox.Text) Then
                'create folder to save file 
                Try
                    IO.Directory.CreateDirectory(My.Application.gbl_SavedQueriesFolder)
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim dirSec As New System.Security.AccessControl.DirectorySecurity
                    dirSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.Directory.SetAccessControl(My.Application.gbl_SavedQueriesFolder, dirSec)
                Catch
                End Try

                ' The path is built the same way as on save, so only the file behind the displayed
                ' name is affected.
                fileName = IO.Path.Combine(My.Application.gbl_SavedQueriesFolder, projectUnit & "_" & cboQueryFiles.ComboBox.Text.Replace(" ", "_") & ".fsq")
                Try
                    'Allow all users to have access to file
                    Dim sid As New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
                    Dim fileSec As New System.Security.AccessControl.FileSecurity
                    fileSec.AddAccessRule( _
                        New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                    IO.File.SetAccessControl(fileName, fileSec)
                Catch
                End Try

                ' Nothing happens when the file is absent, for example when the typed text does
                ' not match a saved query.
                If IO.File.Exists(fileName) Then
                    ' File.Move fails when the target exists, so an older .bak with the same name
                    ' is deleted first. Only the most recent backup per name is kept.
                    If IO.File.Exists(fileName.Replace(".fsq", ".bak")) Then
                        IO.File.Delete(fileName.Replace(".fsq", ".bak"))
                    End If
                    ' The renamed file no longer matches "*.fsq", so LoadQueryFiles leaves it out
                    ' of the list.
                    IO.File.Move(fileName, fileName.Replace(".fsq", ".bak"))
                    If cboQueryFiles.Items.Count > 0 Then
                        ' Moving to the blank entry before and after the reload keeps the handler
                        ' from applying a query: it ignores index 0.
                        cboQueryFiles.ComboBox.SelectedIndex = 0
                    End If
                    Call LoadQueryFiles()
                    If cboQueryFiles.Items.Count > 0 Then
                        cboQueryFiles.ComboBox.SelectedIndex = 0
                    End If
                End If

            End If

        Catch unAuthEx As UnauthorizedAccessException
            ' The message includes the path being deleted, or nothing if the failure came before
            ' that path was built.
            System.Windows.Forms.MessageBox.Show("Windows user does not have permission to delete the saved query file:" & Environment.NewLine & fileName)
            ExceptionHandling.LogExceptionInHandler(unAuthEx, False)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sets the delete button's visibility from the user's access level when the pane loads.
    ''' </summary>
    Private Sub QueryingDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The comparison is >=, so every level from dbWriter upward hides the delete button,
            ' and lower levels keep it.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.dbWriter Then
                Me.btnDeleteQuery.Visible = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
