' Builds the log-level rows of the summary dataset's FA_Logs_Data table and attaches fuel
' constants to each of them. For every DataDefinition row, it reads sample records from two
' protocol methods that are found by fixed GUIDs. Each log measurement becomes one row, and a
' sample with no log measurements becomes one plot-level row. It then copies the FuelConstants_CWD
' rows into CWDFuelConstants_FA_Logs and gives each log row the SGTh1–SGTh5 values of its related
' constants row. A missing relation is reported through FuelConstErr, and any non-default constant
' sets _CustomFuelConstants.
Imports PELTALIN.DataCapture.StratificationModule.StratificationData
Imports PELTALIN.ClassLibrary.WinControls
Imports ReportStructureNS
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.Structures
Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.ErrorModule
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region " CWD FUELS ANALYSIS "

#Region " CWD fields "

#End Region


#Region " FA_LogsTable "

        ''' <summary>
        ''' WorkingDataset must already hold its DataDefinition rows, because every row produced
        ''' here starts from one of them. FuelConstErr is only ever set to True here and never
        ''' reset, so the caller should pass it in as False. Rows are appended to FA_Logs_Data and
        ''' CWDFuelConstants_FA_Logs without clearing them first.
        ''' </summary>
        Private Sub FillFA_Logs_DataTable(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)

            Try
                ' Collects the sample events of every definition row up front, because the table
                ' adapters created below take this whole list as input.
                Dim tmpSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
                For Each row As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    tmpSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                Next

                Dim tmpMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim tmpTableAdapter As DataTableTableAdapter

                ' The first method is looked up by a fixed GUID. If the loaded protocol has no
                ' such method, this whole block adds nothing.
                tmpMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("a074967b-ecc4-4efa-9e2d-9a9a502e947f"))
                If tmpMethodRow IsNot Nothing Then
                    tmpTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, tmpMethodRow, tmpSampleEventList, My.Application.CurrentPELTALINDataInstance)

                    ' Rows are produced per definition row, so each output row carries that row's
                    ' stratum, unit, macroplot and monitoring-status fields.
                    For Each TopRow As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each DataTableRow As System.Data.DataRow In tmpTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(TopRow.SampleEvent_GUID))
                            ' A sample record with zero attribute (log) rows still yields one row.
                            ' That row has plot fields only, so the sample appears in the table
                            ' even without logs.
                            If tmpTableAdapter.GetAttributeDataGivenSampleData(DataTableRow).Length = 0 Then
                                Dim NewRow As PELTALINSummaryDataSet.FA_Logs_DataRow = WorkingDataset.FA_Logs_Data.NewFA_Logs_DataRow
                                With NewRow
                                    ' Only non-null fields are copied. A null source field leaves
                                    ' the matching column null in the new row rather than storing
                                    ' a default.
                                    If Not TopRow.IsStrataNull Then NewRow.Strata = TopRow.Strata
                                    If Not TopRow.IsPlotCountNull Then NewRow.PlotCount = TopRow.PlotCount
                                    If Not TopRow.IsRegUnitNull Then NewRow.RegUnit = TopRow.RegUnit
                                    If Not TopRow.IsProjUnitNull Then NewRow.ProjUnit = TopRow.ProjUnit
                                    If Not TopRow.IsMacroplot_GUIDNull Then NewRow.Macroplot_GUID = TopRow.Macroplot_GUID
                                    If Not TopRow.IsMacroplotNull Then NewRow.Macroplot = TopRow.Macroplot
                                    If Not TopRow.IsMonStatusNull Then NewRow.MonStatus = TopRow.MonStatus
                                    If Not TopRow.IsMonStatusOrdNull Then NewRow.MonStatusOrd = TopRow.MonStatusOrd

                                    If Not IsDBNull(DataTableRow.Item("PlotSize")) Then NewRow.PlotSize = CDbl(DataTableRow.Item("PlotSize"))
                                    ' Log-less rows get the "Default" fuel constant key, so later
                                    ' they can still find a constants row and will not raise
                                    ' FuelConstErr.
                                    NewRow.CWDFuConSt = "Default"

                                End With
                                ' Rows whose PlotSize is not greater than zero, such as 0, are
                                ' built but never added to the table.
                                If NewRow.PlotSize > 0 Then
                                    WorkingDataset.FA_Logs_Data.AddFA_Logs_DataRow(NewRow)
                                End If
                            Else
                                ' Each attribute row is one log and becomes its own output row,
                                ' with the sample's plot values repeated on every log.
                                For Each AttRow As System.Data.DataRow In tmpTableAdapter.GetAttributeDataGivenSampleData(DataTableRow)
                                    Dim NewRow As PELTALINSummaryDataSet.FA_Logs_DataRow = WorkingDataset.FA_Logs_Data.NewFA_Logs_DataRow
                                    With NewRow
                                        If Not TopRow.IsStrataNull Then NewRow.Strata = TopRow.Strata
                                        If Not TopRow.IsPlotCountNull Then NewRow.PlotCount = TopRow.PlotCount
                                        If Not TopRow.IsRegUnitNull Then NewRow.RegUnit = TopRow.RegUnit
                                        If Not TopRow.IsProjUnitNull Then NewRow.ProjUnit = TopRow.ProjUnit
                                        If Not TopRow.IsMacroplot_GUIDNull Then NewRow.Macroplot_GUID = TopRow.Macroplot_GUID
                                        If Not TopRow.IsMacroplotNull Then NewRow.Macroplot = TopRow.Macroplot
                                        If Not TopRow.IsMonStatusNull Then NewRow.MonStatus = TopRow.MonStatus
                                        If Not TopRow.IsMonStatusOrdNull Then NewRow.MonStatusOrd = TopRow.MonStatusOrd

                                        If Not IsDBNull(DataTableRow.Item("PlotSize")) Then NewRow.PlotSize = CDbl(DataTableRow.Item("PlotSize"))
                                        If Not IsDBNull(AttRow.Item("LogNumber")) Then NewRow.LogNumber = CInt(AttRow.Item("LogNumber"))
                                        If Not IsDBNull(AttRow.Item("LargeEndDia")) Then NewRow.LargeEndDia = CDbl(AttRow.Item("LargeEndDia"))
                                        If Not IsDBNull(AttRow.Item("SmallEndDia")) Then NewRow.SmallEndDia = CDbl(AttRow.Item("SmallEndDia"))
                                        If Not IsDBNull(AttRow.Item("LogLength")) Then NewRow.LogLength = CDbl(AttRow.Item("LogLength"))
                                        If Not IsDBNull(AttRow.Item("DecayClass")) Then NewRow.DecayClass = CStr(AttRow.Item("DecayClass"))
                                        ' Unlike the log-less branch, CWDFuConSt is not preset to
                                        ' "Default" here. When the source value is null, the
                                        ' column stays unset.
                                        If Not IsDBNull(AttRow.Item("CWDFuConSt")) Then NewRow.CWDFuConSt = CStr(AttRow.Item("CWDFuConSt"))
                                    End With
                                    If NewRow.PlotSize > 0 Then
                                        WorkingDataset.FA_Logs_Data.AddFA_Logs_DataRow(NewRow)
                                    End If
                                Next
                            End If
                        Next
                    Next

                End If

                ' The second method uses the same row-building steps as the first. The difference
                ' is that its plot size, diameters and length are multiplied by fixed factors
                ' before they are stored, while the first method's values are stored as read.
                tmpMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("5e551ec2-42ff-4ac8-a206-3eae7362f81e"))
                If tmpMethodRow IsNot Nothing Then
                    tmpTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, tmpMethodRow, tmpSampleEventList, My.Application.CurrentPELTALINDataInstance)

                    For Each TopRow As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each DataTableRow As System.Data.DataRow In tmpTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(TopRow.SampleEvent_GUID))
                            If tmpTableAdapter.GetAttributeDataGivenSampleData(DataTableRow).Length = 0 Then
                                Dim NewRow As PELTALINSummaryDataSet.FA_Logs_DataRow = WorkingDataset.FA_Logs_Data.NewFA_Logs_DataRow
                                With NewRow
                                    If Not TopRow.IsStrataNull Then NewRow.Strata = TopRow.Strata
                                    If Not TopRow.IsPlotCountNull Then NewRow.PlotCount = TopRow.PlotCount
                                    If Not TopRow.IsRegUnitNull Then NewRow.RegUnit = TopRow.RegUnit
                                    If Not TopRow.IsProjUnitNull Then NewRow.ProjUnit = TopRow.ProjUnit
                                    If Not TopRow.IsMacroplot_GUIDNull Then NewRow.Macroplot_GUID = TopRow.Macroplot_GUID
                                    If Not TopRow.IsMacroplotNull Then NewRow.Macroplot = TopRow.Macroplot
                                    If Not TopRow.IsMonStatusNull Then NewRow.MonStatus = TopRow.MonStatus
                                    If Not TopRow.IsMonStatusOrdNull Then NewRow.MonStatusOrd = TopRow.MonStatusOrd

                                    ' PlotSize is scaled by 2.47105. For example, a stored 0.1
                                    ' becomes 0.247105, and that scaled value is what the
                                    ' greater-than-zero check below tests.
                                    If Not IsDBNull(DataTableRow.Item("PlotSize")) Then NewRow.PlotSize = CDbl(DataTableRow.Item("PlotSize")) * 2.47105
                                    NewRow.CWDFuConSt = "Default"

                                End With
                                If NewRow.PlotSize > 0 Then
                                    WorkingDataset.FA_Logs_Data.AddFA_Logs_DataRow(NewRow)
                                End If
                            Else
                                For Each AttRow As System.Data.DataRow In tmpTableAdapter.GetAttributeDataGivenSampleData(DataTableRow)
                                    Dim NewRow As PELTALINSummaryDataSet.FA_Logs_DataRow = WorkingDataset.FA_Logs_Data.NewFA_Logs_DataRow
                                    With NewRow
                                        If Not TopRow.IsStrataNull Then NewRow.Strata = TopRow.Strata
                                        If Not TopRow.IsPlotCountNull Then NewRow.PlotCount = TopRow.PlotCount
                                        If Not TopRow.IsRegUnitNull Then NewRow.RegUnit = TopRow.RegUnit
                                        If Not TopRow.IsProjUnitNull Then NewRow.ProjUnit = TopRow.ProjUnit
                                        If Not TopRow.IsMacroplot_GUIDNull Then NewRow.Macroplot_GUID = TopRow.Macroplot_GUID
                                        If Not TopRow.IsMacroplotNull Then NewRow.Macroplot = TopRow.Macroplot
                                        If Not TopRow.IsMonStatusNull Then NewRow.MonStatus = TopRow.MonStatus
                                        If Not TopRow.IsMonStatusOrdNull Then NewRow.MonStatusOrd = TopRow.MonStatusOrd

                                        If Not IsDBNull(DataTableRow.Item("PlotSize")) Then NewRow.PlotSize = CDbl(DataTableRow.Item("PlotSize")) * 2.47105
                                        If Not IsDBNull(AttRow.Item("LogNumber")) Then NewRow.LogNumber = CInt(AttRow.Item("LogNumber"))
                                        ' Both diameters are scaled by 0.3937. For example, 25
                                        ' becomes 9.8425.
                                        If Not IsDBNull(AttRow.Item("LargeEndDia")) Then NewRow.LargeEndDia = CDbl(AttRow.Item("LargeEndDia")) * 0.3937
                                        If Not IsDBNull(AttRow.Item("SmallEndDia")) Then NewRow.SmallEndDia = CDbl(AttRow.Item("SmallEndDia")) * 0.3937
                                        ' LogLength is scaled by 3.2808. For example, 10 becomes
                                        ' 32.808. LogNumber and DecayClass are copied unchanged.
                                        If Not IsDBNull(AttRow.Item("LogLength")) Then NewRow.LogLength = CDbl(AttRow.Item("LogLength")) * 3.2808
                                        If Not IsDBNull(AttRow.Item("DecayClass")) Then NewRow.DecayClass = CStr(AttRow.Item("DecayClass"))
                                        If Not IsDBNull(AttRow.Item("CWDFuConSt")) Then NewRow.CWDFuConSt = CStr(AttRow.Item("CWDFuConSt"))

                                    End With
                                    If NewRow.PlotSize > 0 Then
                                        WorkingDataset.FA_Logs_Data.AddFA_Logs_DataRow(NewRow)
                                    End If
                                Next
                            End If
                        Next
                    Next

                End If

                'Fill the CWDFuelConstants_FA_Logs table
                For Each fuelRow As PELTALINDataSet.FuelConstants_CWDRow In My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.Rows
                    ' Every fuel constant row of the current data instance is copied into the
                    ' summary dataset. This has to happen before the linking loop below so the
                    ' related-row lookups can find them.
                    Dim NewRow As PELTALINSummaryDataSet.CWDFuelConstants_FA_LogsRow = WorkingDataset.CWDFuelConstants_FA_Logs.NewCWDFuelConstants_FA_LogsRow
                    NewRow.CWDFuConSt = fuelRow.CWDFuConSt
                    NewRow.SGTh1 = fuelRow.SGTh1
                    NewRow.SGTh2 = fuelRow.SGTh2
                    NewRow.SGTh3 = fuelRow.SGTh3
                    NewRow.SGTh4 = fuelRow.SGTh4
                    NewRow.SGTh5 = fuelRow.SGTh5
                    WorkingDataset.CWDFuelConstants_FA_Logs.AddCWDFuelConstants_FA_LogsRow(NewRow)
                Next

                ' The linking pass runs over every row now in FA_Logs_Data. That includes rows
                ' from both methods and any rows that were already in the table.
                For Each logRow As PELTALINSummaryDataSet.FA_Logs_DataRow In WorkingDataset.FA_Logs_Data.Rows

                    ' Gets the constants rows the typed dataset relates to this log row. An empty
                    ' result means the log row has no matching constant set, for example when its
                    ' CWDFuConSt was left unset.
                    If logRow.GetCWDFuelConstants_FA_LogsRows().Length > 0 Then

                        ' Only the first related constants row is used, both for this check and
                        ' for the SGTh values below.
                        If logRow.GetCWDFuelConstants_FA_LogsRows()(0).CWDFuConSt <> "Default" Then
                            ' This flag is only ever set to True here, so one non-default log row
                            ' is enough to mark the whole analysis as using custom constants.
                            _CustomFuelConstants = True
                        End If

                        'Fill SGTh values
                        logRow.SGTh1 = logRow.GetCWDFuelConstants_FA_LogsRows()(0).SGTh1
                        logRow.SGTh2 = logRow.GetCWDFuelConstants_FA_LogsRows()(0).SGTh2
                        logRow.SGTh3 = logRow.GetCWDFuelConstants_FA_LogsRows()(0).SGTh3
                        logRow.SGTh4 = logRow.GetCWDFuelConstants_FA_LogsRows()(0).SGTh4
                        logRow.SGTh5 = logRow.GetCWDFuelConstants_FA_LogsRows()(0).SGTh5

                    Else
                        ' The log row keeps its SGTh columns empty. The loop carries on, so every
                        ' row that does have constants is still filled.
                        FuelConstErr = True
                    End If

                Next


            Catch ex As Exception
                ' The exception is logged and not rethrown. Any rows added before the failure stay
                ' in WorkingDataset, and FuelConstErr reflects only the rows processed up to that
                ' point.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub


#End Region

#End Region

    End Class

End Namespace
