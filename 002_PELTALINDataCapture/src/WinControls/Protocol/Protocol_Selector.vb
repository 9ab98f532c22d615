' Lets the user edit which protocols are assigned to a sample event, using two grids over the same
' Protocol table. Each grid has its own binding source, and FilterProtocols splits the rows
' between them from the shared GUID list. The assigned grid shows the listed protocols. The
' available grid shows production, non-retired protocols that are not listed. The add and remove
' handlers, reached from both menu items and buttons, check their rules, change the list, then
' call FilterProtocols again. The caller's list is edited in place, and ProtocolGuids returns that
' same object.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Protocol

Public Class Protocol_Selector

    ''' <summary>
    ''' Working set of assigned protocol GUIDs. It is the caller's own list object, not a copy, and
    ''' FilterProtocols builds both grid filters from it.
    ''' </summary>
    Private _ProtocolGuidList As List(Of Guid)
    ''' <summary>
    ''' Sample event checked for recorded data before a protocol may be removed.
    ''' </summary>
    Private _SampleEvent As PELTALINDataSet.SampleEventRow
  
    ''' <summary>
    ''' Keeps references to the caller's list and row. The Try only guards the two assignments.
    ''' </summary>
    Public Sub New(ByRef ProtocolGuids As List(Of Guid), ByRef SampleEvent As PELTALINDataSet.SampleEventRow)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            _ProtocolGuidList = ProtocolGuids
            _SampleEvent = SampleEvent

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ProtocolSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Prefixes the designer title with the current solution name.
            Me.Text = My.Application.gbl_CurrentSolutionName & " | " & Me.Text

            ' Both binding sources use the same Protocol table, but each keeps its own filter and
            ' sort. That lets the two grids show separate subsets of the same rows.
            ProtocolAssignedBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName
            ProtocolAssignedBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            dtgProtocolsAssigned.DataSource = ProtocolAssignedBindingSource

            ' Sorts by the column at index 1, so this depends on the grid's column order.
            dtgProtocolsAssigned.Sort(dtgProtocolsAssigned.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)

            ProtocolAvaliableBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName
            ProtocolAvaliableBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            dtgProtocolsAvaliable.DataSource = ProtocolAvaliableBindingSource

            dtgProtocolsAvaliable.Sort(dtgProtocolsAvaliable.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)

            Utils.DataGridView_Helpers.FormatGrid(dtgProtocolsAssigned, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName, Nothing)
            Utils.DataGridView_Helpers.FormatGrid(dtgProtocolsAvaliable, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName, Nothing)

            ' Applies the first split of the rows. Without it, both grids would list every
            ' protocol.
            FilterProtocols()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub mnbProtocolRemove_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbProtocolRemove.Activate
        Try
            ' The cursor is reset before the early exit and again at the end of the normal path.
            Cursor.Current = Cursors.WaitCursor

            Dim SelectedProtocolGuid As Guid = GetSelectedAssignedProtocol()

            ' GetSelectedAssignedProtocol returns Guid.Empty unless exactly one row is selected.
            ' The Contains test confirms the protocol is really in the working list.
            If (Not (SelectedProtocolGuid.Equals(Guid.Empty))) AndAlso (_ProtocolGuidList.Contains(SelectedProtocolGuid)) Then

                Dim Method As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow()
                ' The selected GUID came from a row of this table, so the lookup finds that
                ' protocol's method links.
                Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(SelectedProtocolGuid).GetMM_Protocol_MethodRows()

                For Each Method_Protocol As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In Method

                    ' Builds a table adapter for this method against the sample event. Any row in
                    ' its SampleAttributeDataTable counts as recorded data.
                    Dim samAttTA As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, Method_Protocol.MethodRow, _SampleEvent, My.Application.CurrentPELTALINDataInstance)

                    ' Data under any single method blocks removing the whole protocol, and the
                    ' list is left unchanged.
                    If samAttTA.SampleAttributeDataTable.Rows.Count > 0 Then
                        MsgBox("This Sample Event has Data for this protocol", MsgBoxStyle.Exclamation, "Can not un-assign")
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                Next

                ' Removing the GUID and refiltering moves the row from the assigned grid to the
                ' available grid.
                _ProtocolGuidList.Remove(SelectedProtocolGuid)
                FilterProtocols()
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbProtocolAdd_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbProtocolAdd.Activate
        Try

            Dim SelectedProtocolGuid As Guid = GetSelectedAvaliableProtocol()
            Dim assignedMethodGuidList As New List(Of Guid)

            ' Gathers the method GUIDs of every assigned protocol. GUIDs with no matching Protocol
            ' row are skipped. Duplicates do no harm because the list is only used with Contains.
            For Each assignedGUID As Guid In _ProtocolGuidList
                Dim assignedProtocol As ProtocolManagerDataAccess.PMDataSet.ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(assignedGUID)

                If assignedProtocol IsNot Nothing Then
                    For Each assignedProtocolMethods As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In assignedProtocol.GetMM_Protocol_MethodRows()
                        assignedMethodGuidList.Add(assignedProtocolMethods.MM_Method_GUID)
                    Next
                End If
            Next

            ' The method list is built before this check, so an empty selection still runs the
            ' loop above first.
            If SelectedProtocolGuid.Equals(Guid.Empty) Then Exit Sub

            Dim Method As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow()
            Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(SelectedProtocolGuid).GetMM_Protocol_MethodRows()

            For Each Method_Protocol As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In Method
                ' Rule: no method may belong to two assigned protocols. For example, if assigned
                ' protocol A and selected protocol B both link method M, adding B is refused.
                If assignedMethodGuidList.Contains(Method_Protocol.MM_Method_GUID) Then

                    Dim protocols As String = ""

                    ' Joins the names of every protocol linked to the shared method, both the
                    ' assigned one and the selected one, into a comma-separated string such as "A,
                    ' B".
                    For Each Protocol_Method As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(Method_Protocol.MM_Method_GUID).GetMM_Protocol_MethodRows()
                        Dim aProtocol As ProtocolManagerDataAccess.PMDataSet.ProtocolRow = Protocol_Method.ProtocolRow

                        If protocols.Length > 0 Then protocols += ", "
                        protocols += aProtocol.Protocol_Name
                    Next

                    MsgBox("This method is in the following protocols, of which only one can be added to this sampleevent:" & vbCrLf & protocols, MsgBoxStyle.Information, "Protocol Can Not be Added")
                    ' Stops at the first conflicting method, so only that method's protocols are
                    ' reported.
                    Exit Sub
                End If
            Next


            ' The Contains test keeps the same GUID from being added twice.
            If (Not (SelectedProtocolGuid.Equals(Guid.Empty))) AndAlso (Not (_ProtocolGuidList.Contains(SelectedProtocolGuid))) Then
                _ProtocolGuidList.Add(SelectedProtocolGuid)
                FilterProtocols()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' On a form shown modally, setting DialogResult closes it. The caller then reads
            ' ProtocolGuids.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnAddProtocol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddProtocol.Click
        Try

            ' The button reuses the menu handler, so both paths follow the same rules.
            mnbProtocolAdd_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnRemoveProtocol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveProtocol.Click
        Try

            mnbProtocolRemove_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#Region "Function"


    Private Sub FilterProtocols()
        Try

            ' With no GUIDs, the assigned grid is filtered on Guid.Empty, and the available filter
            ' has no NOT clause.
            If _ProtocolGuidList.Count = 0 Then
                ProtocolAssignedBindingSource.Filter = Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ColumnName, Guid.Empty)
                ProtocolAvaliableBindingSource.Filter = "Protocol_Production = TRUE AND Protocol_Retired = FALSE"
            Else
                ProtocolAssignedBindingSource.Filter = Utilities.DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ColumnName, _ProtocolGuidList, False)
                ' Wraps the assigned filter in NOT so no row can appear in both grids. For
                ' example, with the list {A}, the assigned grid shows A and the available grid
                ' shows every production, non-retired protocol except A. An assigned protocol that
                ' is retired still stays in the assigned grid.
                ProtocolAvaliableBindingSource.Filter = "NOT (" & ProtocolAssignedBindingSource.Filter & ") AND Protocol_Production = TRUE AND Protocol_Retired = FALSE"
            End If

            ' Formats both grids again after the filters change.
            Utils.DataGridView_Helpers.FormatGrid(dtgProtocolsAssigned, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName, Nothing)
            Utils.DataGridView_Helpers.FormatGrid(dtgProtocolsAvaliable, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName, Nothing)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        
    End Sub

    ''' <summary>
    ''' Returns the GUID of the single selected available row, or Guid.Empty when no rows or several
    ''' rows are selected. The indexer's Object value is converted to Guid on return.
    ''' </summary>
    Private Function GetSelectedAvaliableProtocol() As Guid
        Try

            If dtgProtocolsAvaliable.SelectedRows.Count = 1 Then
                Dim Drv As DataRowView = dtgProtocolsAvaliable.SelectedRows(0).DataBoundItem
                Return Drv(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ColumnName)
            Else
                Return Guid.Empty
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same as GetSelectedAvaliableProtocol, but reads the assigned grid. The remove handler relies
    ''' on it.
    ''' </summary>
    Private Function GetSelectedAssignedProtocol() As Guid
        Try

            If dtgProtocolsAssigned.SelectedRows.Count = 1 Then
                Dim Drv As DataRowView = dtgProtocolsAssigned.SelectedRows(0).DataBoundItem
                Return Drv(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ColumnName)
            Else
                Return Guid.Empty
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns the working list itself, so it reflects every add and remove made in the dialog.
    ''' </summary>
    Public ReadOnly Property ProtocolGuids() As List(Of Guid)
        Get
            Return _ProtocolGuidList
        End Get
       
    End Property

End Class
End Namespace
