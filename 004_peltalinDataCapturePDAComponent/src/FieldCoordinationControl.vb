' Collects sample-event rows into a checked list view and moves data between the desktop dataset
' and a PDA reached through RAPI. AddElement builds one list item per row, filling its columns
' from the row, its macro plot and that plot's first project unit, and skips rows already listed.
' Export gathers the row tagged on every list item, builds an export dataset from them, stamps the
' schema version, passes it to the PDA setup and then empties the list. Export, Import and New PDA
' each check for a connected device first, while the save, delete and edit overrides do no work.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.Utilities
Imports OpenNETCF.Desktop.Communication



Public Class FieldCoordinationControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Sub New(ByVal PELTALINDataSet As DataAccessModule.PELTALINDataAccess.IDataInstance)
        MyBase.new()
        InitializeComponent()
        _PELTALINDataInstance = PELTALINDataSet
    End Sub

    ''' <summary>
    ''' Hands the row's own dataset to the base control and lists the row at once; any error is
    ''' logged rather than thrown, so the control is still built.
    ''' </summary>
    Sub New(ByVal PELTALINDataSet As DataAccessModule.PELTALINDataAccess.IDataInstance, ByVal ElementRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
        MyBase.new(ElementRow.Table.DataSet)
        InitializeComponent()
        Try
            AddElement(ElementRow)
            _PELTALINDataInstance = PELTALINDataSet
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    Private _Rows As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
    Private _PELTALINDataInstance As DataAccessModule.PELTALINDataAccess.PELTALINDataInstance

    ''' <summary>
    ''' Returns True only when a new item is added; an already listed row or any failure falls
    ''' through to the default False.
    ''' </summary>
    Public Function AddElement(ByRef ElementRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow) As Boolean
        Try
            For Each li As ListViewItem In lstSelectedSampleEvents.Items
                ' Tags hold the rows themselves, so a row passed twice is listed only once.
                If li.Tag.Equals(ElementRow) Then
                    Exit Function
                End If
            Next

            Dim lviSampleEvent As ListViewItem

            ' Columns in order: event GUID, long date, plot name, project unit name, plot GUID,
            ' comment.
            lviSampleEvent = New ListViewItem(ElementRow.SampleEvent_GUID.ToString, 0)
            lviSampleEvent.Tag = ElementRow
            lviSampleEvent.Checked = True
            lviSampleEvent.SubItems.Add(ElementRow.SampleEvent_Date.ToLongDateString)

            ' Filters the MacroPlot table down to the plot whose GUID matches the event's plot
            ' GUID.
            Dim MacroPlotDV As New Data.DataView(CType(ElementRow.Table.DataSet, DataAccessModule.PELTALINDataAccess.PELTALINDataSet).MacroPlot, DataViewTools.GetFilterStringByGuid(CType(ElementRow.Table.DataSet, DataAccessModule.PELTALINDataAccess.PELTALINDataSet).MacroPlot.MacroPlot_GUIDColumn.ColumnName, ElementRow.SampleEvent_Plot_GUID), "", Data.DataViewRowState.CurrentRows)
            ' Exactly one match is required; zero or several raise an error that is logged, and
            ' the row is not added.
            If MacroPlotDV.Count = 1 Then
                lviSampleEvent.SubItems.Add(CType(MacroPlotDV.Item(0).Row, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow).MacroPlot_Name)
                ' Takes the name from the first project-unit link of the plot; a plot with no link
                ' fails here and the row is not listed.
                lviSampleEvent.SubItems.Add(CType(MacroPlotDV.Item(0).Row, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow).GetMM_ProjectUnit_MacroPlotRows(0).ProjectUnitRow.ProjectUnit_Name)
            Else
                Throw New Exception("Macro Plot Not Found")
            End If

            lviSampleEvent.SubItems.Add(ElementRow.SampleEvent_Plot_GUID.ToString)

            ' A null comment still gets an empty cell, keeping the column count the same for every
            ' item.
            If ElementRow.IsSampleEvent_CommentNull Then
                lviSampleEvent.SubItems.Add("")
            Else
                lviSampleEvent.SubItems.Add(ElementRow.SampleEvent_Comment)
            End If


            ' The row is recorded and the item shown only after every column is built, so a
            ' failure above leaves the list unchanged.
            _Rows.Add(ElementRow)
            Me.lstSelectedSampleEvents.Items.Add(lviSampleEvent)
            Return True

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)


        End Try

    End Function


    ''' <summary>
    ''' Always Nothing, as this control edits no single row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            CurrentEditRow = Nothing
        End Get
    End Property

#Region "IElementControlView Interface"
    Public Overrides Function Delete_Records() As Boolean
        Return True
    End Function

    Protected Overrides Sub EndEdit()
        'Not Implemented
    End Sub

    Public Overrides Function Save_Changes() As Boolean
        Return True
    End Function

    Private Sub mnbExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExport.Activate
        Dim SourceDataSet As DataSet

        Dim SelectedSampleEvents As List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

        Try
            ' The device connection is opened only for the presence check and is disposed before
            ' any export work starts.
            Using rapi As New RAPI
                If rapi.DevicePresent = False Then
                    MsgBox("No PDA Synchronized", MsgBoxStyle.Information, "No PDA")
                    Exit Sub
                End If
            End Using
            SelectedSampleEvents = New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

            If lstSelectedSampleEvents.Items.Count = 0 Then
                MsgBox("Nothing selected to export")
                Exit Sub
            End If
            For Each li As ListViewItem In lstSelectedSampleEvents.Items
                SelectedSampleEvents.Add(CType(li.Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow))
            Next
            ' Builds the PDA dataset from the shared data instance, limited to the listed events.
            SourceDataSet = GenerateExportDataSet.GenerateExportDataSet(_PELTALINDataInstance, SelectedSampleEvents)
            'Set the schema version for the PDA
            SourceDataSet.Tables("Schema_Version").Rows(0)("Schema_Version") = "1.02.00.00"

            PDASetupUtilities.NewPDA(_PELTALINDataInstance, SourceDataSet)

            ' Called directly with Nothing arguments, since the clear handler ignores them; it
            ' runs only after a successful handoff.
            mnbClear_BeforePopup(Nothing, Nothing)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbNewPDA_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewPDA.Activate

        Try
            ' The setup form is disposed on every path, including the early exits; it is shown
            ' only after a device is found and the user answers Yes.
            Using frmPDASetup As New PDASetup
            Using rapi As New RAPI
                If rapi.DevicePresent = False Then
                    MsgBox("No PDA Synchronized", MsgBoxStyle.Information, "No PDA")
                    Exit Sub
                End If

                Dim response As MsgBoxResult

                response = MsgBox("As part of the installation, all existing databases on the PDA will be deleted, are you sure you want to continue?", MsgBoxStyle.YesNo)
                If response <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End Using
            frmPDASetup.ShowDialog()
            End Using


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    Private Sub btnImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Activate
        ' The cursor is restored after the Try block, so the wait cursor is reset even when
        ' retrieval fails.
        Dim currentCursor As Windows.Forms.Cursor
        currentCursor = Me.Cursor

        Try
            Using rapi As New RAPI
                If rapi.DevicePresent = False Then
                    MsgBox("No PDA Synchronized", MsgBoxStyle.Information, "No PDA")
                    Exit Sub
                End If
            End Using
            Me.Cursor = Cursors.WaitCursor
            PDASetupUtilities.RetrieveDataFromPDA(_PELTALINDataInstance)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

        Me.Cursor = currentCursor
    End Sub

    Private Sub mnbClear_BeforePopup(ByVal sender As Object, ByVal e As TD.SandBar.MenuPopupEventArgs) Handles mnbClear.BeforePopup
        Dim i As Int32
        i = lstSelectedSampleEvents.Items.Count
        ' Removes items from the last index down, so the indices still to be removed stay valid.
        Do Until i <= 0
            i -= 1
            lstSelectedSampleEvents.Items.RemoveAt(i)
        Loop
    End Sub


    Private Sub mnbRemoveSelected_BeforePopup(ByVal sender As Object, ByVal e As TD.SandBar.MenuPopupEventArgs) Handles mnbRemoveSelected.BeforePopup
        If lstSelectedSampleEvents.SelectedItems.Count > 0 Then
            Dim i As Int32
            Dim x As ListViewItem
            i = lstSelectedSampleEvents.SelectedItems.Count
            ' Walks the selection from its end, since each removal also drops that item from
            ' SelectedItems.
            Do Until i <= 0
                i -= 1
                x = lstSelectedSampleEvents.SelectedItems.Item(i)
                lstSelectedSampleEvents.Items.Remove(x)
            Loop
        End If
    End Sub

#End Region

End Class
