' Binds one macro plot row of the shared data set to a builder control for editing. It also keeps
' the plot's links to project units. Both constructors find the plot, attach the control bindings
' through SetMacroPlotBindingSources, and filter MacroPlotBindingSource down to that plot's GUID.
' When a project unit is passed in, they make sure a MM_ProjectUnit_MacroPlot link row exists for
' the pair. The assign button syncs the links with a selector dialog, adding new links and
' deleting deselected ones along with their monitoring status and sample event links. The KeyDown
' handlers set _NonNumberEntered, and Numbers_KeyPress reads it to swallow rejected characters.
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet

Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.ErrorModule

Imports PELTALIN.DataCapture.WinControls.ProjectUnit
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinForms

Namespace WinControls.MacroPlot

  Partial Public Class Macroplot_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Class level declarations"

    '' For key error checking

#End Region

#Region "Windows Form Designer generated code"

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Used to bind directly to a Plot
    ''' </summary>
    ''' <param name="MacroPlotGUID"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MacroPlotGUID As Guid, Optional ByVal prjUnitRow As ProjectUnitRow = Nothing)

      ' Every lookup in this class goes to the same data set passed to the base control, so rows
      ' added or deleted here change that shared in-memory data.
      MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Try

        ' Set the name of this control to be that for the Macro Plot
        _ElementTypeName = "Macro Plot"


        'Set the binding sources
        SetMacroPlotBindingSources()

        ' This is a primary key lookup on the typed table, and it gives Nothing when no plot has
        ' this GUID.
        _MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(MacroPlotGUID)

        If _MacroPlotRow Is Nothing Then
          ' This throw lands in the Catch below, which logs it. The control is still built, but
          ' _MacroPlotRow stays Nothing, and the filter on the GUID asked for leaves it no plot to
          ' show or edit.
          Me.MacroPlotBindingSource.Filter = GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, MacroPlotGUID)
          Throw New Exception("The Macro Plot you are attempting to edit does not exist in the database you are connected to.")
        End If

        ' Set the filter
        Me.MacroPlotBindingSource.Filter = GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, _MacroPlotRow.MacroPlot_GUID)

        _ProjectUnitRow = prjUnitRow
        If _ProjectUnitRow IsNot Nothing Then

          ' The GUID columns are converted to strings so that the text form of each Guid can be
          ' compared inside the Select expression. Any match means this plot and unit are already
          ' linked.
          Dim foundMMRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_ProjectUnit_GUID, 'System.String') = '" & _
                                                        _ProjectUnitRow.ProjectUnit_GUID.ToString() & "' AND CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & _
                                                        _MacroPlotRow.MacroPlot_GUID.ToString() & "'")

          ' _MM_ProjectUnit_MacroPlotRow is only assigned when a new link is made; an existing
          ' link is not loaded into it.
          If foundMMRows.Count = 0 Then

            ' NewMM_ProjectUnit_MacroPlotRow gives a detached row. It joins the table, in the
            ' Added state, only when AddMM_ProjectUnit_MacroPlotRow runs after both GUIDs are set.
            _MM_ProjectUnit_MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
            _MM_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID
            _MM_ProjectUnit_MacroPlotRow.MM_MacroPlot_GUID = _MacroPlotRow.MacroPlot_GUID
            My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(_MM_ProjectUnit_MacroPlotRow)

          End If
        End If

        ' This runs after the link is added, so a project unit passed to the constructor shows up
        ' in txtProjectUnits at once.
        ShowProjectUnitAssignments()
        ShowErrors()

      Catch ex As Exception
        ' Any failure is logged here and construction still finishes, including the missing-plot
        ' throw above. The control then shows whatever the bindings reached before the failure.
        Call ExceptionHandling.LogExceptionInFormNew(ex, False)
      End Try

    End Sub

    ''' <summary>
    ''' Used to bind directly to a Plot
    ''' </summary>
    ''' <param name="MacroPlotRow"></param>
    ''' <remarks></remarks>
    Public Sub New(ByRef MacroPlotRow As MacroPlotRow, Optional ByVal prjUnitRow As ProjectUnitRow = Nothing)

      ' Same sequence as the GUID constructor, but the caller supplies the row directly, so no
      ' table lookup is needed.
      MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Try

        ' Set the name of this control to be that for the Macro Plot
        _ElementTypeName = "Macro Plot"

        _ProjectUnitRow = prjUnitRow

        'Set the binding sources
        SetMacroPlotBindingSources()

        _MacroPlotRow = MacroPlotRow

        ' Unlike the GUID constructor, no filter is set before this throw, so the binding source
        ' stays over the whole MacroPlot table.
        If _MacroPlotRow Is Nothing Then
          Throw New Exception("The Macro Plot you are attempting to edit does not exist in the database you are connected to.")
        End If

        ' Set the filter
        Me.MacroPlotBindingSource.Filter = GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, _MacroPlotRow.MacroPlot_GUID)

        _ProjectUnitRow = prjUnitRow
        If _ProjectUnitRow IsNot Nothing Then

          Dim foundMMRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_ProjectUnit_GUID, 'System.String') = '" & _
                                                        _ProjectUnitRow.ProjectUnit_GUID.ToString() & "' AND CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & _
                                                        _MacroPlotRow.MacroPlot_GUID.ToString() & "'")

          If foundMMRows.Count = 0 Then

            _MM_ProjectUnit_MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
            _MM_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID
            _MM_ProjectUnit_MacroPlotRow.MM_MacroPlot_GUID = _MacroPlotRow.MacroPlot_GUID
            My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(_MM_ProjectUnit_MacroPlotRow)

          End If
        End If

        ' As in the other constructor, the assignment list is built after any new link row has
        ' been added.
        ShowProjectUnitAssignments()
        ShowErrors()

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFormNew(ex, False)
      End Try

    End Sub

#End Region ' end of constructor

#Region "Load/Unload"

    ''' <summary>
    ''' Records the plot name as it stood when the control loaded. If the constructor left
    ''' _MacroPlotRow as Nothing, the access throws and is logged, and _OldName stays unset.
    ''' </summary>
    Private Sub MacroPlot_Builder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Try
        _OldName = _MacroPlotRow.MacroPlot_Name
      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try

    End Sub

#End Region

#Region "Binding Source Changes/ Updates"

    ''' <summary>
    ''' Instantiates the new MacroPlot being created
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MacroPlotBindingSource_AddingNew(sender As Object, e As System.ComponentModel.AddingNewEventArgs) Handles MacroPlotBindingSource.AddingNew
      ' The handler supplies its own row so the binding source adds a fully keyed plot rather than
      ' a blank one. The new row gets a fresh GUID, its Original GUID is set to that same value,
      ' and it gets an empty name, the global registration unit and the current time. It is added
      ' to the table immediately. _MacroPlotRow is replaced by this row, so every later method in
      ' this class acts on the new plot.
      Try
        ' Create and load a newly created MacroPlotRow if the user selects Add...
        _MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.NewMacroPlotRow()
        _MacroPlotRow.MacroPlot_GUID = Guid.NewGuid()
        _MacroPlotRow.MacroPlot_Original_GUID = _MacroPlotRow.MacroPlot_GUID
        _MacroPlotRow.MacroPlot_Name = ""
        _MacroPlotRow.MacroPlot_RegistrationUnit_GUID = My.Application.gbl_RegistrationUnitGUID()
        _MacroPlotRow.MacroPlot_DateIn = Now()
        My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.AddMacroPlotRow(_MacroPlotRow)

        e.NewObject = _MacroPlotRow

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub

    Private Sub MacroPlotBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles MacroPlotBindingSource.BindingComplete
      Try

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub

#End Region

    ''' <summary>
    ''' Selection of Project Units for the Plot
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnProjectUnitAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectUnitAssign.Click
      ' The list starts as the GUIDs of the units already linked to the plot, and the selector
      ' uses it to preselect them. After OK, each unit the user kept or added is removed from the
      ' list, so only deselected units remain for deletion. Example: links to {A, B}, and the user
      ' picks {B, C}. C gets a new link, B is untouched, and A stays in the list, so its link is
      ' deleted.
      Try

        Dim selected As List(Of Guid) = New List(Of Guid)

        Dim puSelector As ProjectUnit_Selector

        For Each projUnitMacroRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _MacroPlotRow.GetMM_ProjectUnit_MacroPlotRows
          selected.Add(projUnitMacroRow.MM_ProjectUnit_GUID)
        Next

        puSelector = New ProjectUnit_Selector(selected)
        If puSelector.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

          Dim sb As Text.StringBuilder = New Text.StringBuilder()

          ' create an MM for each selected project unit
          Dim row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow
          ' sb collects the chosen units' names, separated by commas, for txtProjectUnits.
          For Each projUnitRow As ProjectUnitRow In puSelector.GetSelectedProjectUnitRows()

            If sb.Length > 0 Then
              sb.Append(", ")
            End If
            sb.Append(projUnitRow.ProjectUnit_Name)

            ' Only a pair with no existing link triggers the monitoring status import. Units that
            ' were already linked are left as they are.
            If My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(projUnitRow.ProjectUnit_GUID, _MacroPlotRow.MacroPlot_GUID) Is Nothing Then

              ' before inserting the associated project unit record, make sure that
              ' we add/adjust Monitoring Status records for all of the plots
              ' and their sample events that are associated with the selected project unit

              My.Application.CurrentPELTALINDataInstance.ImportAndAssignMonitoringStatuses(projUnitRow, _MacroPlotRow)

              ' The link row is added after ImportAndAssignMonitoringStatuses, following the order
              ' the comment above asks for.
              row = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
              row.MM_ProjectUnit_GUID = projUnitRow.ProjectUnit_GUID
              row.MM_MacroPlot_GUID = _MacroPlotRow.MacroPlot_GUID
              My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(row)
            End If

            'remove the prjUnitRow from the list ...removed prjUnitRows will be deleted
            If selected.Contains(projUnitRow.ProjectUnit_GUID) Then selected.Remove(projUnitRow.ProjectUnit_GUID)
          Next

          ' delete all M2M records that were deselected
          With My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot
            ' Each GUID still in the list is a unit the user deselected. Its link row is removed
            ' first, and then its monitoring status and sample event pairings for this plot are
            ' removed.
            For Each projUnitGUID As Guid In selected
              ' delete the M2M row associating a projUnit with the macroPlot
              If .FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(projUnitGUID, _MacroPlotRow.MacroPlot_GUID) IsNot Nothing Then
                ' Delete on a row still in the Added state removes it from the table outright. A
                ' row loaded from the data source is only marked Deleted.
                .FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(projUnitGUID, _MacroPlotRow.MacroPlot_GUID).Delete()
              End If

              ' find the monitoring statuses associated with prjUnit to be disassociated
              ' find the monitoringStatus and sampleEvent relations for the monitoring statuses and project units to be disassociated
              ' and delete them
              Dim puMonStats As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & projUnitGUID.ToString() & "'")
              For Each m As PELTALINDataSet.MonitoringStatusRow In puMonStats

                Dim sampleEvents As PELTALINDataSet.SampleEventRow() = _MacroPlotRow.GetSampleEventRows()
                For Each se As PELTALINDataSet.SampleEventRow In sampleEvents

                  Dim monStatsamples As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow() = CType(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.Select( _
                           "CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & m.MonitoringStatus_GUID.ToString() & "' AND " & _
                           "CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & se.SampleEvent_GUID.ToString() & "'"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                  For Each mms As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In monStatsamples
                    mms.Delete()
                  Next

                Next
              Next
            Next
          End With

          ' The text shows only the units chosen in the dialog. It is empty when none were chosen,
          ' and it is not rebuilt from the link table.
          txtProjectUnits.Text = sb.ToString()
        End If

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub


#Region "Input Validation-Error Checking"

    ''' <summary>
    ''' The handler decides, before KeyPress fires, whether the keystroke's character should be
    ''' dropped. It allows a minus sign when the caret is at position 0, top-row digits without
    ''' Shift, keypad digits, Backspace, and a period only when the text has none yet. Example: with
    ''' text "12.5", pressing "." matches Like "*.*", so the flag is set and KeyPress swallows it.
    ''' </summary>
    Private Sub Decimals_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDD_Lat.KeyDown, txtDD_Long.KeyDown, txtElevation.KeyDown, _
      txtPDOP.KeyDown, txtPrecision.KeyDown, txtSlopeHill.KeyDown, txtSlopeTransect.KeyDown, _
      txtUTMX.KeyDown, txtUTMY.KeyDown

      Try

        ' The flag is cleared for every key so that a rejection applies only to the keystroke that
        ' caused it.
        _NonNumberEntered = False

        If CType(sender, TextBox).SelectionStart = 0 And (e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract) Then
          ' allow the entry of a minus sign at the beginning
        ElseIf (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 OrElse e.Shift) AndAlso (e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9) Then ' Allow only numeric keys

          If e.KeyCode <> Keys.Back Then ' Allow backspace

            If (e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.OemPeriod) And Not CType(sender, TextBox).Text Like "*.*" Then
              'decimal is ok
            Else
              _NonNumberEntered = True
            End If

          End If ' End if..Else backspace key not entered
        End If

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Limits the UTM zone box by length only, with no digit check. With four characters already
    ''' entered, every key except Backspace is flagged. For example, at "12NA" a further letter or
    ''' digit is dropped.
    ''' </summary>
    Private Sub txtUTMzone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUTMZone.KeyDown
      Try
        _NonNumberEntered = False

        If txtUTMZone.Text.Length >= 4 Then

          If e.KeyCode <> Keys.Back Then
            _NonNumberEntered = True
          End If
        End If

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' KeyPress follows KeyDown for character keys. Setting Handled stops the character from being
    ''' inserted, so this handler applies whichever KeyDown rule ran for the box.
    ''' </summary>
    Private Sub Numbers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDD_Lat.KeyPress, txtDD_Long.KeyPress, txtElevation.KeyPress, _
         txtSlopeHill.KeyPress, txtSlopeTransect.KeyPress, txtPDOP.KeyPress, txtPrecision.KeyPress, _
         txtUTMX.KeyPress, txtUTMY.KeyPress, txtUTMZone.KeyPress
      Try
        If _NonNumberEntered = True Then
          e.Handled = True
        End If
      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInHandler(ex, False)
      End Try
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' _CandidatePlotRow must be set before this is called. Name and UTM coordinates are copied
    ''' when their string form is not empty; the other fields are copied when the typed IsNull
    ''' checks say the candidate has a value. Fields the candidate lacks keep the macro plot's own
    ''' value. A failure logs and stops at that field, and the fields copied before it stay copied.
    ''' </summary>
    Private Sub SetMacroPlotRowValuesFromCandidatePlot()
      Try

        ' If the selected CandidatePlot has a value for the Item being shown, then set the 
        ' MacroPlot item value to that of the CandidatePlot
        If _CandidatePlotRow.CandidatePlot_Name <> "" Then _MacroPlotRow.MacroPlot_Name = _CandidatePlotRow.CandidatePlot_Name
        If _CandidatePlotRow.CandidatePlot_UTM_X.ToString <> "" Then _MacroPlotRow.MacroPlot_UTM_X = _CandidatePlotRow.CandidatePlot_UTM_X
        If _CandidatePlotRow.CandidatePlot_UTM_Y.ToString <> "" Then _MacroPlotRow.MacroPlot_UTM_Y = _CandidatePlotRow.CandidatePlot_UTM_Y
        If Not _CandidatePlotRow.IsCandidatePlot_UTMzoneNull Then _MacroPlotRow.MacroPlot_UTMzone = _CandidatePlotRow.CandidatePlot_UTMzone
        If Not _CandidatePlotRow.IsCandidatePlot_CommentNull Then _MacroPlotRow.MacroPlot_Comment = _CandidatePlotRow.CandidatePlot_Comment
        If Not _CandidatePlotRow.IsCandidatePlot_UV1Null Then _MacroPlotRow.MacroPlot_UV1 = _CandidatePlotRow.CandidatePlot_UV1
        If Not _CandidatePlotRow.IsCandidatePlot_UV2Null Then _MacroPlotRow.MacroPlot_UV2 = _CandidatePlotRow.CandidatePlot_UV2
        If Not _CandidatePlotRow.IsCandidatePlot_UV3Null Then _MacroPlotRow.MacroPlot_UV3 = _CandidatePlotRow.CandidatePlot_UV3

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Links the plot to the candidate plot's project unit. Unlike the constructors, it adds the
    ''' link without looking for an existing one.
    ''' </summary>
    Private Sub CreateNewMM_ProjectUnit_MacroPlotRow()
      ' Create a MM_ProjectUnit_MacroPlotRelationship
      Try
        _MM_ProjectUnit_MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
        _MM_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID = _CandidatePlotRow.CandidatePlot_ProjectUnit_GUID
        _MM_ProjectUnit_MacroPlotRow.MM_MacroPlot_GUID = _MacroPlotRow.MacroPlot_GUID
        My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(_MM_ProjectUnit_MacroPlotRow)

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Finds the project unit behind the navigation tree's last selected node, which is read from
    ''' the parent form's project management panel. A project unit node returns its own row, a macro
    ''' plot node returns its parent's row, and a sample event node returns its grandparent's row.
    ''' Example: a sample event under plot P under unit U returns U. Any other table, a missing
    ''' parent or no selection returns Nothing.
    ''' </summary>
    Private Function GetSelectedProjectUnit() As ProjectUnitRow
      Try

        ' Find the root node of the selected plot
        ' in the treeview.  If the selectednode is that of a plot, then the rootnode is that same plot
        Dim selectedTreeNode As DataRowTreeNode = CType(CType(Me.ParentForm, DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).ProjectNavigationTreeLastSelectedNode

        If selectedTreeNode IsNot Nothing Then

          Dim tableName As String = selectedTreeNode.GetElementRow.Table.TableName

          Select Case tableName

            Case My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.TableName
              Return CType(selectedTreeNode.GetElementRow, ProjectUnitRow)

            Case My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
              If selectedTreeNode.Parent IsNot Nothing Then
                Return CType(CType(selectedTreeNode.Parent, DataRowTreeNode).GetElementRow, ProjectUnitRow)
              End If

            Case My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
              If selectedTreeNode.Parent IsNot Nothing AndAlso selectedTreeNode.Parent.Parent IsNot Nothing Then
                Return CType(CType(selectedTreeNode.Parent.Parent, DataRowTreeNode).GetElementRow, ProjectUnitRow)
              End If

            Case Else
          End Select

        End If

        Return Nothing

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try

      Return Nothing

    End Function

    ''' <summary>
    ''' Establishes the Binding Source for the MacroPlot and Lookup Tables
    ''' </summary>
    ''' <remarks>used by both constructors</remarks>
    Private Sub SetMacroPlotBindingSources()
      Try

        ' MacroPlot Binding Source
        Me.MacroPlotBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
        ' DataMember is set before DataSource, so the source binds straight to the MacroPlot table
        ' rather than to the whole data set.
        Me.MacroPlotBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
        AddHandler Me.MacroPlotBindingSource.CurrentChanged, AddressOf MacroPlotBindingSource_CurrentChanged

        ' databind the controls on the form to the columns in the datatable
        Dim plotTable As MacroPlotDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot

        ' Each binding has formatting enabled, so typed column values are converted to and from
        ' the text boxes' strings.
        Me.txtName.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_NameColumn.ColumnName, True))
        Me.txtPurpose.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_PurposeColumn.ColumnName, True))
        Me.txtLocatedBy.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_LocatedByColumn.ColumnName, True))

        'MacroPlot Lookup Bindings
        ' plot type
        Me.cboPlotType.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_MacroPlot_Type
        ' Display and value are both the type name, and the plot column is bound through Text, so
        ' the plot row stores the type's name string.
        Me.cboPlotType.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_MacroPlot_Type.LU_MacroPlotType_NameColumn.ColumnName
        Me.cboPlotType.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_MacroPlot_Type.LU_MacroPlotType_NameColumn.ColumnName
        Me.cboPlotType.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_TypeColumn.ColumnName, True))
        Me.txtUTMZone.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UTMzoneColumn.ColumnName, True))
        Me.txtDatum.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_DatumColumn.ColumnName, True))
        ' Only Text is bound here, and this method gives the units combo no list source.
        Me.cboElevationUnits.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_ElevationUnitsColumn.ColumnName, True))
        Me.txtStartPoint.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_StartPointColumn.ColumnName, True))
        Me.txtDirections.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_DirectionsColumn.ColumnName, True))

        Me.txtComment.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_CommentColumn.ColumnName, True))
        Me.txtMetaData.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_MetadataColumn.ColumnName, True))

        Me.txtUV1.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV1Column.ColumnName, True))
        Me.txtUV2.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV2Column.ColumnName, True))
        Me.txtUV3.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV3Column.ColumnName, True))
        Me.txtUV4.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV4Column.ColumnName, True))
        Me.txtUV5.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV5Column.ColumnName, True))
        Me.txtUV6.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV6Column.ColumnName, True))
        Me.txtUV7.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV7Column.ColumnName, True))
        Me.txtUV8.DataBindings.Add(New Binding("Text", Me.MacroPlotBindingSource, plotTable.MacroPlot_UV8Column.ColumnName, True))

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try

    End Sub


#End Region

#Region "Project Unit Assignment"

    ''' <summary>
    ''' Displays the project units associated with the current elemend designated
    ''' by the macro plot GUID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowProjectUnitAssignments()

      ' Lists the names of linked project units, separated by commas. Example: links to units
      ' named North and South give "North, South". A link whose unit is not in the ProjectUnit
      ' table is skipped. If _MacroPlotRow is Nothing, the loop throws, the error is logged and
      ' the text box keeps its old value.
      Dim projAssignments As System.Text.StringBuilder = New System.Text.StringBuilder()
      Dim projUnitRow As ProjectUnitRow

      Try ' to display the current project unit assignments for this macro plot
        For Each projUnitMacroRow As MM_ProjectUnit_MacroPlotRow In _MacroPlotRow.GetMM_ProjectUnit_MacroPlotRows

          projUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projUnitMacroRow.MM_ProjectUnit_GUID)

          If Not projUnitRow Is Nothing Then
            If projAssignments.Length > 0 Then
              projAssignments.Append(", ")
            End If
            projAssignments.Append(projUnitRow.ProjectUnit_Name)
          End If
        Next

        ' spit them out to the window
        Me.txtProjectUnits.Text = projAssignments.ToString()

      Catch ex As Exception
        Call ExceptionHandling.LogExceptionInFunction(ex, False)
      End Try

    End Sub

#End Region

  End Class

End Namespace
