Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.String_Extensions
Namespace WinControls.BaseControls
Public Class ProjectManagementDetail
    Inherits ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane


#Region "Properties"

    Private _CurrentEditRow As DataRow = Nothing
    Public Property CurrentEditRow() As DataRow
        Get
            Return _CurrentEditRow
        End Get
        Set(ByVal value As DataRow)
            _CurrentEditRow = value
        End Set
    End Property

#End Region


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
    End Sub

#Region "Controlling the User Control"

    ''' <summary>
    ''' Shows nothing in the detail pane.  
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowNothing()
        ' The pane must be hosted directly in a HeaderControl. Any other parent throws here, and
        ' this method has no handler.
        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Project Management Details"
    End Sub

#Region "Build Methods"

    ''' <summary>
    ''' Method for creating a new Project Unit
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NewProjectUnit()

        ' Nothing changes unless VerifySwitch allows leaving the current record. Exceptions are
        ' only logged, so the caller gets no failure signal.
        Try

            'Verify if the save should happen
            If Me.VerifySwitch Then

                'Set the current row object to nothing.
                _CurrentEditRow = Nothing

                ' Delete stays off for a record that has not been saved yet. Only EditElement
                ' turns it back on.
                Me.DeleteMenuButtonEnabled = False

                'Create the builder
                Me.SetBuilderControl(New ProjectUnit.ProjectUnit_Builder())

                'Set the current row object.
                _CurrentEditRow = Me.GetBuilderControl.CurrentEditRow

                'update the header control text
                ChangeHeaderControlText()

            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' prjUnitRow may be Nothing and is passed to the builder unchanged.
    ''' </summary>
    Public Sub NewMacroPlot(Optional ByRef prjUnitRow As ProjectUnitRow = Nothing)

        Try

            'Verify if the save should happen
            If Me.VerifySwitch Then

                'Set the current row object to nothing.
                _CurrentEditRow = Nothing

                Me.DeleteMenuButtonEnabled = False

                'Create the builder
                Me.SetBuilderControl(New MacroPlot.Macroplot_Builder(prjUnitRow))

                'Set the current row object.
                _CurrentEditRow = Me.GetBuilderControl.CurrentEditRow

                'update the header control text
                ChangeHeaderControlText()

            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' The candidate row opens the macro plot builder, so the pane is titled "Macro Plot".
    ''' </summary>
    Public Sub NewMacroPlotFromPromotedCandidatePlot(ByRef CandidatePlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)
        Try

            'Verify if the save should happen
            If Me.VerifySwitch Then

                'Set the current row object to nothing.
                _CurrentEditRow = Nothing

                Me.DeleteMenuButtonEnabled = False

                'Create the builder
                Me.SetBuilderControl(New MacroPlot.Macroplot_Builder(CandidatePlotRow))

                'Set the current row object.
                _CurrentEditRow = Me.GetBuilderControl.CurrentEditRow

                'update the header control text
                ChangeHeaderControlText()

                'set variable so that macroplot node lands on it upon refresh
                DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).ProjectNavigationTreeLastSelectedNode = DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).ProjectNavigationTree.SelectedNode
                ' The selection must be stored before it is cleared. Clearing it first would store
                ' Nothing as the last selected node.
                DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).ProjectNavigationTree.SelectedNode = Nothing

                ' Same store-then-clear order for the all-plots tree. Both trees are reached
                ' through the first control of nvpProjectManagement, which must be a
                ' ProjectManagementMaster.
                DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).AllPlotsTreeLastSelectedNode = DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).AllPlotsTree.SelectedNode
                DirectCast(DirectCast(Me.ParentForm, WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), ProjectManagementMaster).AllPlotsTree.SelectedNode = Nothing
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Sub NewSampleEvent(ByRef MacroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow, Optional ByRef prjUnitRow As ProjectUnitRow = Nothing)

        Try

            'Verify if the save should happen
            If Me.VerifySwitch Then

                Me.DeleteMenuButtonEnabled = False

                'Create the builder
                'a Sample event row does not exist yet, but we are storing a reference to the
                'macro plot row which is the parent table to the sample event table
                Me.SetBuilderControl(New SampleEvent.SampleEvents_Builder(MacroPlotRow, prjUnitRow))

                'Set the current row object.
                _CurrentEditRow = Me.GetBuilderControl.CurrentEditRow

                'update the header control text
                ChangeHeaderControlText()

            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region "Edit Methods"


    ''' <summary>
    ''' Returns False when the switch is refused, the table is not handled, or an exception is
    ''' logged. A VB Function that ends without Return gives False. In every False case the previous
    ''' edit row is kept.
    ''' </summary>
    Public Function EditElement(ByRef ElementRow As DataRow, Optional ByVal prjUnitRow As ProjectUnitRow = Nothing) As Boolean
        Try

            'Verify if the save should happen
            If Not Me.VerifySwitch Then

                Return False

            End If

            With My.Application.CurrentPELTALINDataInstance.DataSet

                ' A Nothing row fails here and falls through to the logged, False path.
                Select Case ElementRow.Table.TableName

                    Case .ProjectUnit.TableName

                        Me.SetBuilderControl(New ProjectUnit.ProjectUnit_Builder(DirectCast(ElementRow, ProjectUnitRow)))

                    Case .MacroPlot.TableName

                        Me.SetBuilderControl(New MacroPlot.Macroplot_Builder(DirectCast(ElementRow, MacroPlotRow)))

                    Case .SampleEvent.TableName

                        Me.SetBuilderControl(New SampleEvent.SampleEvents_Builder(DirectCast(ElementRow, SampleEventRow), prjUnitRow))

                    Case .CandidatePlot.TableName
                        ' Candidate plots are edited with the macro plot builder, matching the
                        ' "Macro Plot" title below.
                        Me.SetBuilderControl(New MacroPlot.Macroplot_Builder(DirectCast(ElementRow, CandidatePlotRow)))

                    Case Else

                        Return False

                End Select

            End With

            'Set the current row object.
            _CurrentEditRow = ElementRow

            'update the header control text
            ChangeHeaderControlText()

            ' Delete is enabled only for rows that already exist.
            Me.DeleteMenuButtonEnabled = True

            Return True

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

    'Change Header Control Text for detail pane
    Private Sub ChangeHeaderControlText()
        Try

            With My.Application.CurrentPELTALINDataInstance.DataSet

                ' If _CurrentEditRow is Nothing, for example when a builder returns no row, this
                ' throws. The error is logged and the title stays unchanged.
                Select Case _CurrentEditRow.Table.TableName

                    Case .ProjectUnit.TableName

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Project Unit"

                    Case .MacroPlot.TableName

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Macro Plot"

                    ' EditElement never opens this table. The case is reached only through the
                    ' CurrentEditRow setter or a builder row.
                    Case .MonitoringStatus.TableName

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Monitoring Status"

                    Case .SampleEvent.TableName

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Sample Event"

                    Case .CandidatePlot.TableName

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Macro Plot"

                    Case Else

                        DirectCast(Me.Parent, TD.Eyefinder.HeaderControl).Text = "Project Management Details"

                End Select

            End With


        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
