' Shows a dialog with two grids of sample events, "assigned" and "available", both bound to the
' same SampleEvent table through separate binding sources with different filters. The constructor
' builds a base filter limiting events to plots related to the given project unit, and keeps the
' caller's GUID list. Load binds the grids and runs FilterSampleEvents, which derives both grid
' filters from that list. The add and remove handlers only edit the list and refilter, so the
' assigned grid reflects the list, never row changes. Because the list object is the caller's own,
' every add or remove changes it immediately, whatever DialogResult is returned.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.SampleEvent
Public Class SampleEvent_Selector

    ''' <summary>
    ''' Base filter for the available grid, restricting plot GUIDs to the project unit's macroplots;
    ''' it stays empty if the constructor fails before setting it.
    ''' </summary>
    Private _SampleEventPlotFilterString As String = ""
    ''' <summary>
    ''' Holds the caller's list reference, not a copy; it stays Nothing if the constructor throws
    ''' before the assignment, and later Count calls then raise and are logged.
    ''' </summary>
    Private _SampleEventGuidList As List(Of Guid)

    Public Sub New(ByVal ProjectUnitGuid As Guid, ByRef SampleEventGuids As List(Of Guid))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try

            'Get the plot guids list
            Dim macroPlotGuids As List(Of Guid) = _
                Utilities.RelationshipTools.GetRelatedGUIDs _
                    (My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot, _
                    My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn.ColumnName, _
                    ProjectUnitGuid, _
                    My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn.ColumnName)

            'HACK TO ALLOW NO RESULTS When there should be
            If macroPlotGuids.Count = 0 Then
                ' Builds the filter from one empty GUID rather than from no GUIDs at all, so a
                ' project unit without macroplots lists only events whose plot GUID is the empty
                ' GUID.
                macroPlotGuids.Add(Guid.Empty)
            End If

            ' Matches SampleEvent rows whose plot GUID equals any macroplot GUID found above.
            _SampleEventPlotFilterString = GetFilterStringByGuids _
               (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName, _
                macroPlotGuids, False)

            ' Only the reference is stored, so additions and removals below are visible to the
            ' caller through its own variable as well as through SampleEventGuids.
            _SampleEventGuidList = SampleEventGuids

        Catch ex As Exception
            'Catch an unhandled exception into the ExceptionModule
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#Region " Form Functions "

    Private Sub SampleEvent_Selector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'set the Text label so users know what solution they are working in 
            Me.Text = My.Application.gbl_CurrentSolutionName & " | " & Me.Text

            ' Two binding sources over the same table let each grid keep its own filter and
            ' current row.
            Me.SampleEventAssignedBindingSource.DataMember = _
                My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
            Me.SampleEventAssignedBindingSource.DataSource = _
                My.Application.CurrentPELTALINDataInstance.DataSet

            dtgSampleEventAssigned.DataSource = _
                Me.SampleEventAssignedBindingSource

            'Do the same for the Available grid
            Me.SampleEventAvaliableBindingSource.DataMember = _
                My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
            Me.SampleEventAvaliableBindingSource.DataSource = _
                My.Application.CurrentPELTALINDataInstance.DataSet

            dtgSampleEventAvaliable.DataSource = _
                    Me.SampleEventAvaliableBindingSource

            'Do the initial filter and grid display
            FilterSampleEvents()

        Catch ex As Exception
            'log unhandled exceptions
            LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

#End Region

#Region " Button Click Events "

    ''' <summary>
    ''' Rejects a selected event whose plot already has an assigned event; otherwise appends its
    ''' GUID and refilters. For example, with the assigned filter matching {A} and the candidate on
    ''' plot P, a view of rows matching both the assigned filter and plot P returns A if A is on P,
    ''' so the add is refused.
    ''' </summary>
    Private Sub mnbSampleEventAdd_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSampleEventAdd.Activate
        Try
            'Verify only 1 sample event per plot is getting added to the monitoring status
            Dim SampleEventToBeAdded As PELTALINDataAccess.PELTALINDataSet.SampleEventRow = GetSelectedAvaliableSampleEvent()

            If SampleEventToBeAdded Is Nothing Then
                ' Exit Try jumps past End Try, ending the handler with nothing changed when no
                ' single row is selected.
                Exit Try
            End If

            ' Using disposes the temporary view; it reads the table directly, so the grids'
            ' filters are not disturbed.
            Using SampleEventPlotChecker As New DataView(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent)
                ' Reuses the assigned grid's current filter, so the check sees exactly the rows
                ' now assigned, including the empty-GUID filter set when the list is empty.
                SampleEventPlotChecker.RowFilter = "(" & Me.SampleEventAssignedBindingSource.Filter & ")" & _
                    " AND (" & GetFilterStringByGuid _
                    (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName, SampleEventToBeAdded.SampleEvent_Plot_GUID) & ")"

                'If the view comes back with any rows then we have a problem
                If SampleEventPlotChecker.Count > 0 Then
                    MessageBox.Show("Only a single sample event from each macroplot can be added to a monitoring status.", "Duplicate Macroplot", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

            End Using

            ' The Contains check keeps the list free of duplicate GUIDs.
            If Not (SampleEventToBeAdded Is Nothing) AndAlso Not _SampleEventGuidList.Contains(SampleEventToBeAdded.SampleEvent_GUID) Then
                _SampleEventGuidList.Add(SampleEventToBeAdded.SampleEvent_GUID)

                'refilter the SampleEvents with the "new" list of GUID's
                Me.FilterSampleEvents()
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected assigned event's GUID from the list; the row itself is untouched and
    ''' returns to the available grid after refiltering.
    ''' </summary>
    Private Sub mnbSampleEventRemove_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSampleEventRemove.Activate
        Try
            Dim GetSelectedAssignedSampleEvent As PELTALINDataAccess.PELTALINDataSet.SampleEventRow = Me.GetSelectedAssignedSampleEvent()

            If Not (GetSelectedAssignedSampleEvent Is Nothing) AndAlso _SampleEventGuidList.Contains(GetSelectedAssignedSampleEvent.SampleEvent_GUID) Then
                _SampleEventGuidList.Remove(GetSelectedAssignedSampleEvent.SampleEvent_GUID)

                'refilter the SampleEvents with the "new" list of GUID's
                Me.FilterSampleEvents()
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnAddSampleEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSampleEvent.Click
        Try
            ' Shares the menu handler's logic, so button and menu behave identically.
            mnbSampleEventAdd_Activate(sender, e)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnRemoveSampleEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSampleEvent.Click
        Try
            mnbSampleEventRemove_Activate(sender, e)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it; the caller then reads SampleEventGuids.
    ''' </summary>
    Private Sub btnSave_Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            'simply returns the Dialogresult to the calling function
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnCancel_Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles btnCancel.Click

        Try

            'simply returns the Dialogresult to the calling function
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

#Region " Internal Functions "

    ''' <summary>
    ''' Rebuilds both grid filters from the current GUID list and reformats the grids; the available
    ''' filter depends on the assigned filter, so the assigned one must be set first.
    ''' </summary>
    Private Sub FilterSampleEvents()

        Try
            ' With an empty list the assigned grid matches only the empty GUID, so it shows
            ' nothing, and the available grid uses the base plot filter alone instead of negating
            ' an empty match.
            If _SampleEventGuidList.Count = 0 Then
                Me.SampleEventAssignedBindingSource.Filter = _
                    GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, _
                    Guid.Empty)

                Me.SampleEventAvaliableBindingSource.Filter = _SampleEventPlotFilterString
            Else
                ' Available becomes base AND NOT assigned. For example, with plots P1 and P2 in
                ' the base filter and the list {A}, it shows every event on P1 or P2 except A;
                ' other events on A's plot stay listed and are stopped by the add check.
                Me.SampleEventAssignedBindingSource.Filter = _
                    GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, _
                    _SampleEventGuidList, False)
                'filter the Avaliable grid so that it doesn't show any assigned events or sample events whose plots have already been assigned
                Me.SampleEventAvaliableBindingSource.Filter = "(" & _SampleEventPlotFilterString & ")" & _
                    "AND (NOT (" & Me.SampleEventAssignedBindingSource.Filter & "))"
            End If

            ' Formatting is reapplied after every refilter.
            Utils.DataGridView_Helpers.FormatGrid(Me.dtgSampleEventAssigned, _
                       My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName, Nothing)

            Utils.DataGridView_Helpers.FormatGrid(Me.dtgSampleEventAvaliable, _
                       My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName, Nothing)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the available grid's selected row only when exactly one row is selected; otherwise
    ''' it returns Nothing, and after a logged exception it also returns Nothing, because execution
    ''' falls off the end of the function.
    ''' </summary>
    Private Function GetSelectedAvaliableSampleEvent() As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
        Try
            If dtgSampleEventAvaliable.SelectedRows.Count = 1 Then
                'Returns the data row of the selected grid row
                Dim SelectedItem As DataRowView = CType(dtgSampleEventAvaliable.SelectedRows(0).DataBoundItem, DataRowView)
                Return CType(SelectedItem.Row, PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors GetSelectedAvaliableSampleEvent for the assigned grid, with the same Nothing
    ''' results.
    ''' </summary>
    Private Function GetSelectedAssignedSampleEvent() As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
        Try
            If dtgSampleEventAssigned.SelectedRows.Count = 1 Then
                'Returns the data row of the selected grid row
                Dim SelectedItem As DataRowView = CType(dtgSampleEventAssigned.SelectedRows(0).DataBoundItem, DataRowView)
                Return CType(SelectedItem.Row, PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Returns the same list instance the constructor received, not a snapshot.
    ''' </summary>
    Public ReadOnly Property SampleEventGuids() As List(Of Guid)
        Get
            Return _SampleEventGuidList
        End Get
    End Property

#End Region

End Class
End Namespace
