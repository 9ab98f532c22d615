' Builds the Windows Forms control for entering data for one method. Each launcher looks the
' method up by GUID in the protocol data set and builds a DataEntryControl for its sample
' attributes, its method attributes, or both. The two-part launcher stacks both grids in a
' horizontal SplitContainer with sample attributes on top. The single-part launchers return one
' grid, and any launcher falls back to a centred label when its grid has no child controls. The
' caller's DataTableTableAdapter supplies the attribute tables and is handed on to each
' DataEntryControl; on any exception a launcher logs it and returns Nothing.
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.MethodEntryControls
    Public Class MethodDataEntryLauncher

        Private _DataSet As PMDataSet

        ''' <summary>
        ''' Only the first three members get their own values (SampleAttribute 0, MethodAttribute 1,
        ''' Automatic 2). Every later member reuses one of them, so for example Protocol, Custom,
        ''' BooleanType and StringType all equal Automatic.
        ''' </summary>
        Public Enum AttributeType
            SampleAttribute
            MethodAttribute
            ' The level is taken from the attribute row (a method or a sample attribute row).
            Automatic
            ' Other names the data-entry controls use for the same levels.
            Sample = SampleAttribute
            SampleAttributes = SampleAttribute
            SampleAttributeType = SampleAttribute
            SampleLevel = SampleAttribute
            SAMPLE_ATTRIBUTE = SampleAttribute
            Method = MethodAttribute
            METHOD_ATTRIBUTE = MethodAttribute
            ProtocolMethodAttributeType = MethodAttribute
            Protocol = Automatic
            Custom = Automatic
            BooleanType = Automatic
            StringType = Automatic
        End Enum


        Public Enum MethodAttributePosition
            Right
            Bottom
        End Enum


        ''' <summary>
        ''' Takes the protocol data from PELTALINDataSet.ProtocolDataInstance and delegates to the
        ''' fuller overload. An error reading that property is logged here, and the caller gets
        ''' Nothing.
        ''' </summary>
        Shared Function GetMethodDataEntryControl(ByVal MethodGUID As Guid,
                                                  ByVal PELTALINDataSet As IDataInstance,
                                                  ByVal PELTALIN_RegistrationUnitGuid As Guid,
                                                  ByRef TableAdapter As DataTableTableAdapter,
                                                  ByVal GridOnly As Boolean,
                                                  userAccessLevel As UserAccessLevel) As Control

            Try
                Return GetMethodDataEntryControl(MethodGUID, PELTALINDataSet, PELTALINDataSet.ProtocolDataInstance, PELTALIN_RegistrationUnitGuid, TableAdapter, GridOnly, userAccessLevel)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' A missing method raises an exception that the Catch at the end logs, so the caller
        ''' receives Nothing instead of an exception.
        ''' </summary>
        Shared Function GetMethodDataEntryControl(ByVal MethodGUID As Guid,
                                                  ByVal PELTALINDataSet As IDataInstance,
                                                  ByVal PMDataSet As IPMDataInstance,
                                                  ByVal PELTALIN_RegistrationUnitGuid As Guid,
                                                  ByRef TableAdapter As DataTableTableAdapter,
                                                  ByVal GridOnly As Boolean,
                                                  ByVal userAccessLevel As UserAccessLevel) As Control

            Try

                Dim CurMethod As MethodRow
                CurMethod = PMDataSet.DataSet.Method.FindByMethod_GUID(MethodGUID)
                If CurMethod Is Nothing Then Throw New Exception("The Method you have requested to enter data for does not exist in the database that you are in.")
                ' Both grids are constructed before either is checked, so each DataEntryControl
                ' constructor runs even when the other level turns out to be empty.
                Dim SamAttControl As Control = New DataEntryControl(CurMethod, AttributeType.SampleAttribute, TableAdapter.SampleAttributeDataTable, PELTALINDataSet, PMDataSet, PELTALIN_RegistrationUnitGuid, TableAdapter, GridOnly, userAccessLevel)
                Dim MethodAttControl As Control = New DataEntryControl(CurMethod, AttributeType.MethodAttribute, TableAdapter.MethodAttributeDataTable, PELTALINDataSet, PMDataSet, PELTALIN_RegistrationUnitGuid, TableAdapter, GridOnly, userAccessLevel)

                ' A grid with no child controls counts as having no attributes; for example, 0
                ' sample and 3 method children returns the method grid alone. Because And does not
                ' short-circuit, both counts are always read.
                If SamAttControl.Controls.Count = 0 And MethodAttControl.Controls.Count = 0 Then
                    Return New Label With {.AutoSize = False, .Text = "There are no attributes defined for this method.", .TextAlign = Drawing.ContentAlignment.MiddleCenter}
                ElseIf SamAttControl.Controls.Count = 0 Then
                    Return MethodAttControl
                ElseIf MethodAttControl.Controls.Count = 0 Then
                    Return SamAttControl
                End If

                ' Reached only when both grids have content; the sample grid goes in the top panel
                ' and the method grid in the bottom.
                Dim NewContainer As New SplitContainer

                With NewContainer
                    ' The height is set before SplitterDistance so that the distance is checked
                    ' against a 500-pixel container rather than the default size.
                    .Height = 500
                    .Orientation = Orientation.Horizontal
                    .Panel1.Controls.Add(SamAttControl)
                    ' The top panel takes the sample grid's own height, measured before docking
                    ' resizes it; a 200-pixel grid gives a 200-pixel top panel. FixedPanel then
                    ' keeps that height when the container is resized, so extra space goes to the
                    ' method grid.
                    .SplitterDistance = SamAttControl.Height
                    .FixedPanel = FixedPanel.Panel1

                    ' Docking comes after SplitterDistance; docking first would make the grid take
                    ' the panel's size and lose its natural height.
                    SamAttControl.Dock = DockStyle.Fill

                    .Panel2.Controls.Add(MethodAttControl)
                    MethodAttControl.Dock = DockStyle.Fill
                End With
                Return NewContainer

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Method-level counterpart of the sample-only launcher. It uses the protocol data from
        ''' PELTALINDataSet and returns the grid alone, or the label when the grid has no child
        ''' controls.
        ''' </summary>
        Shared Function GetMethodAttributeDataEntryControl(ByVal MethodGUID As Guid,
                                                  ByVal PELTALINDataSet As IDataInstance,
                                                  ByVal DataTableAdapter As DataTableTableAdapter,
                                                  ByVal PELTALIN_RegistrationUnitGuid As Guid,
                                                  ByVal GridOnly As Boolean,
                                                  ByVal userAccessLevel As UserAccessLevel) As Control

            Try

                Dim CurMethod As MethodRow
                CurMethod = PELTALINDataSet.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(MethodGUID)
                If CurMethod Is Nothing Then Throw New Exception("The Method you have requested to enter data for does not exist in the database that you are in.")
                ' The same DataTableAdapter supplies the method attribute table and is also passed
                ' whole to the control.
                Dim MethodAttControl As Control = New DataEntryControl(CurMethod, AttributeType.MethodAttribute, DataTableAdapter.MethodAttributeDataTable, PELTALINDataSet, PELTALINDataSet.ProtocolDataInstance, PELTALIN_RegistrationUnitGuid, DataTableAdapter, GridOnly, userAccessLevel)

                If MethodAttControl.Controls.Count = 0 Then
                    Return New Label With {.AutoSize = False, .Text = "There are no attributes defined for this method.", .TextAlign = Drawing.ContentAlignment.MiddleCenter}
                Else
                    Return MethodAttControl
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Sample-level mirror of GetMethodAttributeDataEntryControl, built from the adapter's
        ''' SampleAttributeDataTable. On any exception it logs and returns Nothing.
        ''' </summary>
        Shared Function GetSampleAttributeDataEntryControl(ByVal MethodGUID As Guid,
                                                  ByVal PELTALINDataSet As IDataInstance,
                                                  ByVal DataTableAdapter As DataTableTableAdapter,
                                                  ByVal PELTALIN_RegistrationUnitGuid As Guid,
                                                  ByVal GridOnly As Boolean,
                                                  userAccessLevel As UserAccessLevel) As Control

            Try
                Dim CurMethod As MethodRow
                CurMethod = PELTALINDataSet.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(MethodGUID)
                If CurMethod Is Nothing Then Throw New Exception("The Method you have requested to enter data for does not exist in the database that you are in.")
                Dim SamAttControl As Control = New DataEntryControl(CurMethod, AttributeType.SampleAttribute, DataTableAdapter.SampleAttributeDataTable, PELTALINDataSet, PELTALINDataSet.ProtocolDataInstance, PELTALIN_RegistrationUnitGuid, DataTableAdapter, GridOnly, userAccessLevel)

                If SamAttControl.Controls.Count = 0 Then
                    Return New Label With {.AutoSize = False, .Text = "There are no attributes defined for this method.", .TextAlign = Drawing.ContentAlignment.MiddleCenter}
                Else
                    Return SamAttControl
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Function

    End Class

End Namespace
