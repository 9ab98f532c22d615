' A user control that shows one row per sample event of a single macroplot, each row holding a
' dropdown of the project unit's monitoring statuses, and keeps the current dataset's
' MM_MonitoringStatus_SampleEvent link table in step with what is chosen. The constructor stores
' the macroplot and project unit rows, builds the rows through AddSampleEventControls and then
' validates once. Every row's panel, label and combo carry the sample event GUID in Tag, and the
' combo handlers read it back from there. SetMonitoringStatus preselects each combo from existing
' links before any handler is attached. Each later selection change rewrites the links for that
' sample event and re-runs checkForErrors, whose result HasErrors also exposes.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.Utilities
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.ComboBox

Namespace WinControls.Analysis
Public Class MacroplotAssignmentTool

#Region "Private Members"
    ''' <summary>
    ''' Both rows must be set before AddSampleEventControls runs, since it filters sample events by
    ''' the macroplot GUID and statuses by the project unit GUID.
    ''' </summary>
    Private _MacroplotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
    Private _ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Any exception here is logged instead of thrown, so the control can still be created with a
    ''' partial or empty list of rows.
    ''' </summary>
    Public Sub New(ByVal MacroplotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow, ByVal ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try

            _MacroplotRow = MacroplotRow
            _ProjectUnitRow = ProjectUnitRow

            hdcMacroPlot.Text = _MacroplotRow.MacroPlot_Name
            ' Rows are built before checkForErrors so that duplicate statuses already stored in
            ' the dataset are flagged as soon as the control appears.
            AddSampleEventControls()
            checkForErrors()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

#Region "Methods"

    Private Sub AddSampleEventControls()

        Try

            ' Hiding the container while rows are added and showing it again at the end avoids
            ' visible re-layout for each added row.
            Dim pnlSampleEvent As Panel
            Dim lblSampleEventDate As Label
            Dim cboMonitoringStatus As ComboBox
            Dim intIndex As Integer = 0

            pnlMacroplotDisplay.Visible = False

            ' Sample events are those whose plot GUID equals this macroplot's GUID, sorted by
            ' date, so rows run in date order.
            For Each drwSampleEvent As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In _
                    My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select(DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName, _MacroplotRow.MacroPlot_GUID), _
                    My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)

                ' create panel
                pnlSampleEvent = New Panel()
                ' The row panel is docked to the top of the container with a fixed height of 24,
                ' which the control height calculation below relies on.
                With pnlSampleEvent
                    .BringToFront()
                    .Dock = DockStyle.Top
                    .Name = "pnlSampleEvent" & intIndex.ToString
                    .Padding = New Padding(left:=0, top:=2, right:=17, bottom:=2)
                    .Height = 24
                    .Tag = drwSampleEvent.SampleEvent_GUID
                End With

                'create lable
                lblSampleEventDate = New Label()
                pnlSampleEvent.Controls.Add(lblSampleEventDate)
                With lblSampleEventDate
                    .Name = "lblSampleEvent" & intIndex.ToString
                    .BringToFront()
                    ' The label is docked left at a fixed width and the combo fills the rest,
                    ' because the combo is brought to front after it and WinForms docks front-most
                    ' controls last.
                    .Dock = DockStyle.Left
                    .TextAlign = ContentAlignment.MiddleRight
                    .Text = Strings.Format(drwSampleEvent.SampleEvent_Date, "yyyy/MM/dd:")
                    .Tag = drwSampleEvent.SampleEvent_GUID
                    .Width = 75
                End With

                'create monitoring status combo
                cboMonitoringStatus = New ComboBox
                pnlSampleEvent.Controls.Add(cboMonitoringStatus)
                With cboMonitoringStatus
                    .Name = "cboMonitoringStatus" & intIndex.ToString
                    .BringToFront()
                    .Dock = DockStyle.Fill
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    .AutoCompleteSource = AutoCompleteSource.ListItems
                    ' DropDownList stops free text, so SelectedItem is always either the "(None)"
                    ' string or a MonitoringStatusItem.
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .Tag = drwSampleEvent.SampleEvent_GUID

                    ' add a blank item to the monitoring status lists
                    .Items.Add("(None)")

                    ' Only statuses of this project unit are listed, ordered by their order column
                    ' and then by name.
                    For Each MonitoringStatusRow As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow In _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select(DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, _
                        _ProjectUnitRow.ProjectUnit_GUID), _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName & "," & _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName)

                        .Items.Add(New MonitoringStatusItem(MonitoringStatusRow))

                    Next

                    ' Sorted stays False so the list keeps "(None)" first and then the dataset
                    ' order; the combo shows each item through MonitoringStatusItem.ToString.
                    .Sorted = False

                End With

                ' The initial selection is set before the SelectedIndexChanged handler is
                ' attached, so loading existing links does not delete and re-add them.
                SetMonitoringStatus(cboMonitoringStatus)

                ' handle combo selected changes
                AddHandler cboMonitoringStatus.SelectedIndexChanged, AddressOf cboMonitoringStatus_SelectedIndexChanged

                ' handle mous wheel events so we dont scroll the contents of the combo when scrolling on the page
                AddHandler cboMonitoringStatus.MouseWheel, AddressOf cboMonitoringStatus_MouseWheel

                ' add to control collection
                pnlMacroplotDisplay.Controls.Add(pnlSampleEvent)
                ' Each new panel goes to the front of the z-order and is therefore docked after,
                ' and below, the earlier rows, keeping the date order top to bottom.
                pnlSampleEvent.BringToFront()

                ' increment control number 
                intIndex += 1

            Next

            ' we added sample event controls without changing the panels size so the panel reflows to fit
            ' now we need to set the panel size so that it will display everything.
            Me.Height = 20 + intIndex * 24

            pnlMacroplotDisplay.Visible = True

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the first item whose status GUID and the combo's sample event GUID form an existing
    ''' key in the link table, and falls back to "(None)" when there is no match.
    ''' </summary>
    Private Sub SetMonitoringStatus(ByVal MonitoringStatusCombo As System.Windows.Forms.ComboBox)

        Try
            Dim dtMM_MonitoringStatus_SampleEvent As PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventDataTable

            dtMM_MonitoringStatus_SampleEvent = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent

            For Each itm As Object In MonitoringStatusCombo.Items

                ' The TypeOf test skips the "(None)" string, and the lookup uses the composite key
                ' of status GUID and sample event GUID.
                If (TypeOf (itm) Is MonitoringStatusItem) AndAlso dtMM_MonitoringStatus_SampleEvent.FindByMM_MonitoringStatus_GUIDMM_SampleEvent_GUID(DirectCast(itm, MonitoringStatusItem).MonitoringStatusGuid, CType(MonitoringStatusCombo.Tag, Guid)) IsNot Nothing Then
                    ' if the current item is a MonitoringStatusItem AND
                    ' this item's monitoring status is assigned to the combo's sample event then...
                    ' Select that item and stop searching
                    MonitoringStatusCombo.SelectedItem = itm
                    Exit For
                End If
            Next

            ' If no link matched, nothing is selected yet, so index 0 ("(None)") is chosen to keep
            ' the combo from showing a blank.
            If MonitoringStatusCombo.SelectedItem Is Nothing Then
                MonitoringStatusCombo.SelectedIndex = 0
            End If

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Marking the wheel event handled while the list is closed stops the wheel from changing the
    ''' selection, and with it the stored link; an open list still scrolls normally.
    ''' </summary>
    Private Sub cboMonitoringStatus_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' this forces scrolling on cbo controls (that are contained in a panel, with vertical scroll)
        ' to scroll the parent, not the contents.
        Dim cboMonitoringStatus As ComboBox = CType(sender, ComboBox)

        If Not cboMonitoringStatus.DroppedDown Then
            DirectCast(e, HandledMouseEventArgs).Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the links for the combo's sample event with the newly selected status: first all
    ''' matching link rows are deleted, then one row is added unless "(None)" was chosen.
    ''' </summary>
    Private Sub cboMonitoringStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim drwMM_MonitoringStatus_SampleEvent As PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow
        Dim cboMonitoringStatus As ComboBox
        Dim guidSampleEvent As Guid
        Dim SelectedItem As MonitoringStatusItem

        Try

            If TypeOf sender Is ComboBox Then
                cboMonitoringStatus = CType(sender, ComboBox)

                ' The sample event GUID comes from the combo's Tag as set in
                ' AddSampleEventControls; any other sender or Tag type is treated as an error and
                ' logged.
                If TypeOf cboMonitoringStatus.Tag Is Guid Then
                    guidSampleEvent = CType(cboMonitoringStatus.Tag, Guid)
                Else
                    Throw New NotImplementedException
                End If

            Else
                Throw New NotImplementedException
            End If

            If TypeOf cboMonitoringStatus.SelectedItem Is MonitoringStatusItem Then
                SelectedItem = CType(cboMonitoringStatus.SelectedItem, MonitoringStatusItem)
            Else
                SelectedItem = Nothing
            End If

            ' clean out the selected sample events
            Using dvwMonitoringStatus As New DataView(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent)

                ' The filter matches link rows by both the project unit GUID and the sample event
                ' GUID.
                dvwMonitoringStatus.RowFilter = "(" & PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn.ColumnName, _ProjectUnitRow.ProjectUnit_GUID) & ") AND (" & _
                PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, guidSampleEvent) & ")"

                If dvwMonitoringStatus.Count > 0 Then
                    For Each drw As DataRowView In dvwMonitoringStatus
                        drw.Row.Delete()
                    Next
                End If

            End Using

            ' With "(None)" selected, SelectedItem is Nothing here, so the sample event is left
            ' with no status at all.
            If Not SelectedItem Is Nothing Then
                ' add the monitoring status
                drwMM_MonitoringStatus_SampleEvent = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow

                drwMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUID = guidSampleEvent

                drwMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUID = SelectedItem.MonitoringStatusGuid

                My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(drwMM_MonitoringStatus_SampleEvent)

            End If

            ' Revalidation runs after every change so that error marks appear or clear on all
            ' combos, not only the changed one.
            checkForErrors()

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Groups every combo by the GUID of its selected status and flags each group with more than
    ''' one combo; for example, if status A is chosen on two sample events, both combos get the
    ''' error and the result is True.
    ''' </summary>
    Private Function checkForErrors() As Boolean

        Dim dctStatusCollection As New Dictionary(Of Guid, List(Of System.Windows.Forms.ComboBox))
        Dim selectedStatusItem As MonitoringStatusItem
        Dim blnHasErrors As Boolean = False

        Try

            ' iterate through all combos, add the monitoring status Guids to dictionary

            For Each GBoxObject As System.Windows.Forms.Panel In pnlMacroplotDisplay.Controls
                For Each comboObject As System.Windows.Forms.Control In GBoxObject.Controls
                    If TypeOf comboObject Is ComboBox Then
                        ' Every combo's previous error is cleared first, so a duplicate that has
                        ' since been resolved no longer shows its mark.
                        AssignmentToolErrorProvider.SetError(comboObject, "")
                        ' Combos showing "(None)" are left out of the grouping, so any number of
                        ' sample events may have no status.
                        If TypeOf CType(comboObject, ComboBox).SelectedItem Is MonitoringStatusItem Then
                            selectedStatusItem = CType(CType(comboObject, ComboBox).SelectedItem, MonitoringStatusItem)
                            If dctStatusCollection.ContainsKey(selectedStatusItem.MonitoringStatusGuid) Then
                                dctStatusCollection(selectedStatusItem.MonitoringStatusGuid).Add(CType(comboObject, ComboBox))
                            Else
                                dctStatusCollection.Add(selectedStatusItem.MonitoringStatusGuid, New List(Of System.Windows.Forms.ComboBox))
                                dctStatusCollection(selectedStatusItem.MonitoringStatusGuid).Add(CType(comboObject, ComboBox))
                            End If
                        End If
                    End If

                Next
            Next

            ' iterate through all guids in dictionary, mark any lists > 1 with errors
            For Each strGuid As Guid In dctStatusCollection.Keys
                If dctStatusCollection(strGuid).Count > 1 Then
                    ' we have more than one monitoring status with the same guid (therefore the same name)
                    For Each item As System.Windows.Forms.ComboBox In dctStatusCollection(strGuid)
                        ' mark every item with the error
                        AssignmentToolErrorProvider.SetError(item, "A monitoring status can only be set for one sample event per macroplot.")
                        blnHasErrors = True
                    Next

                End If
            Next

            ' If an exception is caught below, the function ends without a Return and yields the
            ' Boolean default, False.
            Return blnHasErrors

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Each read re-runs the full validation, so it also refreshes the error marks on the combos.
    ''' </summary>
    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return checkForErrors()
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Wraps a monitoring status row so the combo can show a readable text and the handlers can get
    ''' the status GUID.
    ''' </summary>
    Private Class MonitoringStatusItem
        Private _MonitoringStatusRow As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow

        Public Sub New(ByVal MonitoringStatusRow As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)
            Try

                _MonitoringStatusRow = MonitoringStatusRow

            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        Public ReadOnly Property MonitoringStatusGuid() As Guid
            Get
                Return _MonitoringStatusRow.MonitoringStatus_GUID
            End Get
        End Property


        ''' <summary>
        ''' Uses the name when it is neither null nor empty, otherwise joins prefix, base and suffix
        ''' and skips the missing parts, e.g. prefix "P", base "12", suffix "b" give "P12b"; with
        ''' all parts missing the result is an empty string.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim strOutput As String = String.Empty

            ' if the name is not set then append the prefix/base/suffix 
            If _MonitoringStatusRow.IsMonitoringStatus_NameNull OrElse String.IsNullOrEmpty(_MonitoringStatusRow.MonitoringStatus_Name) Then
                If Not _MonitoringStatusRow.IsMonitoringStatus_PrefixNull AndAlso Not String.IsNullOrEmpty(_MonitoringStatusRow.MonitoringStatus_Prefix) Then
                    strOutput &= _MonitoringStatusRow.MonitoringStatus_Prefix
                End If

                If Not _MonitoringStatusRow.IsMonitoringStatus_BaseNull AndAlso Not String.IsNullOrEmpty(_MonitoringStatusRow.MonitoringStatus_Base) Then
                    strOutput &= _MonitoringStatusRow.MonitoringStatus_Base
                End If

                If Not _MonitoringStatusRow.IsMonitoringStatus_SuffixNull AndAlso Not String.IsNullOrEmpty(_MonitoringStatusRow.MonitoringStatus_Suffix) Then
                    strOutput &= _MonitoringStatusRow.MonitoringStatus_Suffix
                End If
                Return strOutput
            Else
                Return _MonitoringStatusRow.MonitoringStatus_Name
            End If

        End Function
    End Class
End Class
End Namespace
