Option Strict Off
Option Explicit On

Imports PELTALIN.ClassLibrary.BindingSources
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.WinControls.MacroPlot
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule

Namespace WinControls.MacroPlot
Partial Public Class Macroplot_Builder
    Inherits AbstractBuilderControl

#Region "Fields"

    Private _OldName As String = ""

#End Region

#Region "Constructors"

    ''' <remarks>Pass in projectunitrow for subplot tab.  If more than one project unit is assigned to the macro plot it will not
    ''' bring up the subplot tab</remarks>
    Public Sub New(Optional ByVal prjUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow = Nothing)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any failure below is logged and swallowed, so New still returns a control even if setup
        ' stopped partway. Callers cannot detect a failed setup from the constructor.
        Try
            'set element type   
            _ElementTypeName = "Macro Plot"

            ' In this overload the binding sources are set up before AddNew. The candidate-plot
            ' overload calls AddNew and copies values first, so keep each order as it is when
            ' editing either one.
            SetMacroPlotBindingSources()

            'Add new macro plot binding 
            _MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.NewMacroPlotRow
            MacroPlotBindingSource_AddingNew(MacroPlotBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            ' The filter is keyed on the GUID of _MacroPlotRow, so the binding source shows only
            ' this one plot.
            MacroPlotBindingSource.Filter =
                DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName,
                                                    _MacroPlotRow.MacroPlot_GUID)

            'add a new mmprojectunitmacroplotrow here
            _ProjectUnitRow = prjUnitRow
            ' The project unit is optional. When it is Nothing, no link row is created and the
            ' plot starts with no project unit assignment.
            If _ProjectUnitRow IsNot Nothing Then

                'Add new MM_ProjectUnit_MacroPlot Row
                Dim rows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.Select(
                    "CONVERT(MM_ProjectUnit_GUID, 'System.String') = '" & _ProjectUnitRow.ProjectUnit_GUID.ToString() &
                    "' AND CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & _MacroPlotRow.MacroPlot_GUID.ToString() & "'")
                ' Both GUIDs are compared as strings through CONVERT. The check stops a second
                ' link row from being added for the same project unit and plot pair.
                If rows.Count = 0 _
                Then
                    _MM_ProjectUnit_MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow()
                    _MM_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID
                    _MM_ProjectUnit_MacroPlotRow.MM_MacroPlot_GUID = _MacroPlotRow.MacroPlot_GUID
                    ' The link row is added straight to the shared dataset table, so it exists
                    ' there whether or not this control is later saved.
                    My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(_MM_ProjectUnit_MacroPlotRow)
                End If
            End If

            'populate project unit list
            ShowProjectUnitAssignments()
            ' This runs after the assignment list is filled, so the errors shown take the new
            ' project unit link into account.
            ShowErrors()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' This overload always creates a project unit link row, whereas the optional project unit
    ''' overload can skip it.
    ''' </summary>
    Public Sub New(ByVal CandidatePlotRow As PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            'set element type   
            _ElementTypeName = "Macro Plot"
            ' The candidate plot is stored before the copy step below, which takes its values from
            ' the candidate plot.
            _CandidatePlotRow = CandidatePlotRow

            MacroPlotBindingSource_AddingNew(MacroPlotBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row
            ' The candidate values are copied into the new row before the binding sources are set,
            ' so the bound controls show them once the filter forces a redraw.
            SetMacroPlotRowValuesFromCandidatePlot()
            SetMacroPlotBindingSources()

            'add a new mmprojectunitmacroplotrow here
            CreateNewMM_ProjectUnit_MacroPlotRow()

            'set filter to display newly added plot...this forces a redraw of the bound controls on the form
            MacroPlotBindingSource.Filter =
                DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName,
                                                    _MacroPlotRow.MacroPlot_GUID)

            'populate project unit list
            ShowProjectUnitAssignments()

            ShowErrors()

        Catch ex As Exception
            ' This logs the same way as the other constructor, so a partial build is never
            ' reported to the caller.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

End Class
End Namespace
