' Sets up the analysis builder for one project unit and keeps the enclosing AnalysisDetail's menu
' buttons in step with the selected tabs. The constructors resolve the project unit row, then
' prepare binding sources, the plot list and the monitoring-status and macroplot include
' selectors. The Load handler fills the variant list and the fuel-calculation and unit defaults.
' The tab and menu handlers find the container by walking up the Parent chain from this control,
' then either toggle its analysis, reports and project-file buttons or forward save and cancel to
' it.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports TD.SandBar
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.ErrorModule
Imports System.Windows

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Private _MethodHeaders As New List(Of String)
    Private _StrataHeaders As New List(Of String)
    Private _StrataMonStatusHeaders As New Dictionary(Of String, String())
    Private _StrataPlotHeaders As New Dictionary(Of String, String())
    ''' <summary>
    ''' Holds one two-dimensional Double array per string key, so each key can carry its own grid of
    ''' values.
    ''' </summary>
    Private _StrataReportData As New Dictionary(Of String, Double(,))
    Private _StrataMaxPlots As New Dictionary(Of String, Integer)
    Private _StrataPlots As New Dictionary(Of String, Integer())
    Private _StrataMissingData As New Dictionary(Of String, Boolean)
    Private _MonitoringStatusGuids As New List(Of Guid)
    Private _MacroplotGuids As New List(Of Guid)
    Private _ProtocolGuids As New List(Of Guid)
    Private _Variants As New ArrayList
    Private _VariantHT As New Dictionary(Of String, List(Of String))
    Private _VariantLocation As New Dictionary(Of String, List(Of String))
    Private _CompartmentForests As New ArrayList
    Private _CustomFuelConstants As Boolean = False
    Private _TotalTreeAvgNotAccurate As Boolean = False
    ''' <summary>
    ''' Default export folder, used until something assigns another path.
    ''' </summary>
    Private _ProjectExportPath As String = "C:\PELTALIN\Project Files"
    Private _FuelConstantReport As Boolean = False
    Private _SampleEventsMissingMonitoringStatuses As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so this array has 101 slots (0 to 100) while the arrays
    ''' declared with (50) below have 51 slots each.
    ''' </summary>
    Private sr_Species(100) As String
    Private sr_DDH(50) As String
    Private dr_Min(50) As Double
    Private dr_Max(50) As Double
    Private sr_StatusLD(50) As String
    Private sr_CrownClass(50) As String
    Private sr_ClassName(50) As String
    ''' <summary>
    ''' Parallel to the other 51-slot arrays above, so the same index across them describes one
    ''' entry.
    ''' </summary>
    Private br_Inc(50) As Boolean
    Private b_HaveTreeRecs As Boolean = False
    Private s_SaveDirectory As String = "C:\PELTALIN"
    Private s_DGV_Active As String = ""
    Private b_SizAdd As Boolean = False
    Private b_SapAdd As Boolean = False
    Private b_SeedAdd As Boolean = False

    ''' <summary>
    ''' Looks the row up by GUID in the current data instance's ProjectUnit table. An unknown GUID
    ''' throws, and the exception is logged inside the constructor, so the control is still created
    ''' but with no row and none of the setup calls run.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitGUID As Guid)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)
        InitializeComponent()
        Try
            _ProjectUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(ProjectUnitGUID)
            If _ProjectUnitRow Is Nothing Then
                Throw New Exception("The Project Unit you are attempting to analyze does not exist in the database you are connected to.")
            End If
            SetAnalysisBindingSources()
            SetAvailableReports()
            FilterPlotsInListView()
            SetupMonitoringStatusIncludeSelector()
            SetupMacroplotIncludeSelector()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the row directly and, unlike the GUID constructor, does not call SetAvailableReports;
    ''' the Load handler calls it for both paths.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitRow As PELTALINDataSet.ProjectUnitRow)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)
        InitializeComponent()
        Try
            _ProjectUnitRow = ProjectUnitRow
            If _ProjectUnitRow Is Nothing Then
                Throw New Exception("The Project Unit you are attempting to analyze does not exist in the database you are connected to.")
            End If
            SetAnalysisBindingSources()
            FilterPlotsInListView()
            SetupMonitoringStatusIncludeSelector()
            SetupMacroplotIncludeSelector()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub


#Region "Event Handlers"

#Region "Form Load"
    Private Sub Analysis_Builder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'get parent


        Dim c As Control = Me
        Try
            ' Runs on every load, so with the GUID constructor the available reports are set up
            ' twice.
            SetAvailableReports()
            ' Moving the selection from none to index 0 raises SelectedIndexChanged, which applies
            ' the first stratification choice before the rest of this handler runs.
            cboStratification.SelectedIndex = 0
            cboForest.Enabled = False
            cboHabitatType.Enabled = False
            txtCompartment.Enabled = False

            ' The variant, location, habitat-type and compartment data are loaded before the loop
            ' below reads _Variants to fill the combo box.
            LoadFVSVariantArray()
            LoadFVSVariantLocationDictionary()
            LoadFVSVariantHabitatTypeDictionary()
            LoadCompartmentForestArray()

            ' Adds the variants to cboVariant in the order they appear in _Variants.
            For Each [Variant] As String In _Variants
                cboVariant.Items.Add([Variant])
            Next
            radFVS.Checked = True

            ' Fuel-calculation DBH bounds start at 0 and 99, and every unit selector starts at
            ' "English".
            txt_FuelCalc_MinDBH.Text = "0"
            txt_FuelCalc_MaxDBH.Text = "99"
            cbo_FuelCalc_Units.Text = "English"
            cb_UnitsMature.Text = "English"
            cb_UnitsSapling.Text = "English"
            cb_UnitsSeedling.Text = "English"

            ' Walks up from this control until an AnalysisDetail is found. The test runs before
            ' each step up and the loop stops once a control has no parent, so a container at the
            ' very top of the chain is never matched and the buttons stay as they were.
            While c.Parent IsNot Nothing
                If TypeOf c Is AnalysisDetail Then
                    CType(c, AnalysisDetail).mnbAnalysisView.Enabled = False
                    CType(c, AnalysisDetail).mnbReportsView.Enabled = False
                    CType(c, AnalysisDetail).mnbProjFile.Enabled = False
                    Exit While
                End If
                c = c.Parent
            End While

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub
#End Region


#Region "Stratifcation"
    Private Sub cboStratification_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStratification.SelectedIndexChanged
        Try
            ' Picks the method by the item's display text, so renaming a combo item without
            ' changing its Case here makes that choice do nothing. If nothing is selected,
            ' ToString throws and the error is logged.
            Select Case cboStratification.SelectedItem.ToString()
                Case "No Stratification"
                    StratifyOnNone()
                Case "Plot Type"
                    ' Passes a MacroPlot column name, so StratifyOnOrgCode groups by whichever
                    ' column it is given. "UV 1" through "UV 8" below map in the same way to the
                    ' UV1 to UV8 columns.
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_TypeColumn.ColumnName)
                Case "Plot Purpose"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_PurposeColumn.ColumnName)
                Case "All Selected Macroplots"
                    StratifyOnAll()
                Case "UV 1"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV1Column.ColumnName)
                Case "UV 2"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV2Column.ColumnName)
                Case "UV 3"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV3Column.ColumnName)
                Case "UV 4"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV4Column.ColumnName)
                Case "UV 5"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV5Column.ColumnName)
                Case "UV 6"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV6Column.ColumnName)
                Case "UV 7"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV7Column.ColumnName)
                Case "UV 8"
                    StratifyOnOrgCode(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV8Column.ColumnName)
            End Select
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

#Region "Monitoring Status Assignment"
#Region "Eventshandlers"
    ''' <summary>
    ''' Forwards the click to the container's save handler with the same sender and arguments. Exit
    ''' Sub skips the failure message, which is only shown when no AnalysisDetail is found above
    ''' this control.
    ''' </summary>
    Private Sub mnbMonitoringStatusAssingment_Save_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatusAssingment_Save.Activate
        Dim c As Control = Me
        Try
            While c.Parent IsNot Nothing
                If TypeOf c Is AnalysisDetail Then
                    CType(c, AnalysisDetail).mnbSave_Activate(sender, e)
                    Exit Sub
                End If
                c = c.Parent
            End While
            MsgBox("Save Failed")

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as save, but forwards to the container's cancel handler and reports "Cancel
    ''' Failed" when no container is found.
    ''' </summary>
    Private Sub mnbMonitoringStatusAssingment_Cancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatusAssingment_Cancel.Activate
        Dim c As Control = Me
        Try
            While c.Parent IsNot Nothing
                If TypeOf c Is AnalysisDetail Then
                    CType(c, AnalysisDetail).mnbCancel_Activate(sender, e)
                    Exit Sub
                End If
                c = c.Parent
            End While
            MsgBox("Cancel Failed")

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub
    ''' <summary>
    ''' Buttons are set by the selected tab's Name. The assignment and FVS tabs disable all three.
    ''' Settings enables the project-file button plus either the reports or the analysis button,
    ''' depending on which tab tabcReportsAnalysis shows. A tab name not listed here leaves the
    ''' buttons unchanged.
    ''' </summary>
    Private Sub tabcMonitoringStatusAssignmentAndSettingsTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcMonitoringStatusAssignmentAndSettingsTabs.Click
        Dim c As Control = Me

        Try

            While c.Parent IsNot Nothing
                If TypeOf c Is AnalysisDetail Then
                    If tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name = "tabMonitoringStatusAssignment" Then
                        CType(c, AnalysisDetail).mnbAnalysisView.Enabled = False
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = False
                        CType(c, AnalysisDetail).mnbProjFile.Enabled = False
                    End If
                    If tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name = "tabSettings" Then


                        If tabcReportsAnalysis.SelectedTab.Name = "tabReports" Then
                            CType(c, AnalysisDetail).mnbReportsView.Enabled = True
                        End If
                        If tabcReportsAnalysis.SelectedTab.Name = "tabAnalysis" Then
                            CType(c, AnalysisDetail).mnbAnalysisView.Enabled = True
                        End If
                        CType(c, AnalysisDetail).mnbProjFile.Enabled = True
                    End If
                    If tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name = "tabFVS" Then
                        CType(c, AnalysisDetail).mnbAnalysisView.Enabled = False
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = False
                        CType(c, AnalysisDetail).mnbProjFile.Enabled = False
                    End If

                    ' Behaves like Settings but always enables the reports button, so with the
                    ' analysis tab active both view buttons end up enabled.
                    If tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name = "SizeClassReport" Then
                        If tabcReportsAnalysis.SelectedTab.Name = "tabReports" Then
                            CType(c, AnalysisDetail).mnbReportsView.Enabled = True
                        End If
                        If tabcReportsAnalysis.SelectedTab.Name = "tabAnalysis" Then
                            CType(c, AnalysisDetail).mnbAnalysisView.Enabled = True
                        End If
                        CType(c, AnalysisDetail).mnbProjFile.Enabled = True
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = True
                        'Call SizeClassReport to load existing values
                        SCW_Load_Species()
                        SCW_Load_Controls()
                    End If
                    Exit While
                End If
                c = c.Parent
            End While

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try



    End Sub

    ''' <summary>
    ''' Enables the reports and analysis view buttons one at a time to match the selected tab, and
    ''' disables both for any other tab. The project-file button is not touched here.
    ''' </summary>
    Private Sub tabcReportsAnalysis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcReportsAnalysis.Click

        Dim c As Control = Me

        Try

            While c.Parent IsNot Nothing
                If TypeOf c Is AnalysisDetail Then

                    If tabcReportsAnalysis.SelectedTab.Name = "tabReports" Then
                        CType(c, AnalysisDetail).mnbAnalysisView.Enabled = False
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = True

                    ElseIf tabcReportsAnalysis.SelectedTab.Name = "tabAnalysis" Then
                        CType(c, AnalysisDetail).mnbAnalysisView.Enabled = True
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = False

                    Else
                        CType(c, AnalysisDetail).mnbAnalysisView.Enabled = False
                        CType(c, AnalysisDetail).mnbReportsView.Enabled = False

                    End If
                    ' Leaves the loop after the first AnalysisDetail found, so only the nearest
                    ' container is updated.
                    Exit While
                End If
                c = c.Parent
            End While

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub

#End Region
#End Region

#End Region

End Class
End Namespace
