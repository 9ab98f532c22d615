' Hosts an analysis builder control for one project unit and routes eight menu items' Activate
' events to that builder. AnalyzeProjectUnit first asks the inherited VerifySwitch, then creates
' the builder, stores it through SetBuilderControl and reads it back to attach the handlers. The
' overridden RemoveEventHandlers detaches the same eight handlers from whatever GetBuilderControl
' returns at that moment. Three further handlers show their menu bar on Activate, and
' UserCanWriteOverride reports write access.
Imports PELTALIN.ClassLibrary.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ClassLibrary.ClassLibrary.Constants
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.ClassLibrary.Utilities
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace WinControls.BaseControls
Public Class AnalysisDetail

    Public Sub New()

        'Code is required by the Windows Form Designer
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Returns False when VerifySwitch declines, and True once the builder is stored. On an
    ''' exception it logs and falls off the end, so the function yields Boolean's default, False.
    ''' ProjectUnitRow is passed on to the builder and never reassigned.
    ''' </summary>
    Public Function AnalyzeProjectUnit(ByRef ProjectUnitRow As PELTALINDataSet.ProjectUnitRow) _
            As Boolean
        Dim AnalysisBuilder As WinControls.Analysis.Analysis_Builder
        Try

            ' Declining here exits before any builder is created, so the current builder control
            ' and its menu handlers stay as they are.
            If Me.VerifySwitch() = False Then
                Return False
            End If
            Me.SetBuilderControl(New Analysis.Analysis_Builder(ProjectUnitRow))

            ' If the getter yields Nothing, no handlers are attached but the method still returns
            ' True.
            If Me.GetBuilderControl Is Nothing Then
            Else
                AnalysisBuilder = DirectCast(Me.GetBuilderControl, Analysis.Analysis_Builder)
                ' Each AddHandler here needs a matching RemoveHandler in RemoveEventHandlers.
                ' Removal only works when it uses this same builder instance, because only a
                ' delegate to the same method on the same object compares equal.
                AddHandler Me.mndReportsReport.Activate, AddressOf AnalysisBuilder.mndReportsReport_Activate
                AddHandler Me.mndCSV.Activate, AddressOf AnalysisBuilder.mndCSV_Activate
                AddHandler Me.mndAnalysisGraph.Activate, AddressOf AnalysisBuilder.mndAnalysisGraph_Activate
                AddHandler Me.mndAnalysisReport.Activate, AddressOf AnalysisBuilder.mndAnalysisReport_Activate
                AddHandler Me.mndAnalysisCSV.Activate, AddressOf AnalysisBuilder.mndAnalysisCSV_Activate
                AddHandler Me.mndAnalysisReportandGraph.Activate, AddressOf AnalysisBuilder.mndAnalysisReportandGraph_Activate
                AddHandler Me.mndProjImport.Activate, AddressOf AnalysisBuilder.mndProjImport_Activate
                AddHandler Me.mndProjExport.Activate, AddressOf AnalysisBuilder.mndProjExport_Activate
            End If
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ' Removes the menu handlers that AnalyzeProjectUnit joined to the analysis builder control.
    Protected Overrides Sub RemoveEventHandlers()
        Try
            ' The builder is read back from GetBuilderControl. This must run while the builder
            ' wired in AnalyzeProjectUnit is still stored; after a replacement, the RemoveHandler
            ' calls below would target the new instance and detach nothing.
            If Me.GetBuilderControl IsNot Nothing Then
                Dim AnalysisBuilder As Analysis.Analysis_Builder = _
                        DirectCast(Me.GetBuilderControl, Analysis.Analysis_Builder)
                ' The order differs from the AddHandler order, which does not matter for removal;
                ' only the set of eight pairs must match.
                RemoveHandler Me.mndReportsReport.Activate, AddressOf AnalysisBuilder.mndReportsReport_Activate
                RemoveHandler Me.mndCSV.Activate, AddressOf AnalysisBuilder.mndCSV_Activate
                RemoveHandler Me.mndAnalysisGraph.Activate, AddressOf AnalysisBuilder.mndAnalysisGraph_Activate
                RemoveHandler Me.mndAnalysisReport.Activate, AddressOf AnalysisBuilder.mndAnalysisReport_Activate
                RemoveHandler Me.mndAnalysisReportandGraph.Activate, AddressOf AnalysisBuilder.mndAnalysisReportandGraph_Activate
                RemoveHandler Me.mndAnalysisCSV.Activate, AddressOf AnalysisBuilder.mndAnalysisCSV_Activate
                RemoveHandler Me.mndProjImport.Activate, AddressOf AnalysisBuilder.mndProjImport_Activate
                RemoveHandler Me.mndProjExport.Activate, AddressOf AnalysisBuilder.mndProjExport_Activate
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the three menu bar handlers calls Show on the item that raised Activate and logs any
    ''' exception without rethrowing.
    ''' </summary>
    Private Sub mnbAnalysisView_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles mnbAnalysisView.Activate
        Try
            Me.mnbAnalysisView.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbReportsView_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles mnbReportsView.Activate
        Try
            Me.mnbReportsView.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbProjFile_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles mnbProjFile.Activate
        Try
            Me.mnbProjFile.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unconditionally, with no check of the user or the data.
    ''' </summary>
    Public Overrides ReadOnly Property UserCanWriteOverride() As Boolean
        Get
            Return True
        End Get
    End Property

End Class
End Namespace
