' Builds the FLCoarse_Data table of a summary dataset from captured debris sample data, then
' attaches SGTh constants to every row. For each sample event listed in DataDefinition, two
' protocol methods found by fixed GUIDs are read through a table adapter from the data table
' factory: one sample-data row per transect, with zero or more attribute rows under it. Both
' methods write into the same FLCoarse_Data table, and the second scales its transect length and
' diameter. The fuel constant sets are then copied into the summary dataset and looked up for each
' row through the dataset relation. A row with no match raises the caller's FuelConstErr, and a
' non-default match sets the class field _CustomFuelConstants.
Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data
Imports PELTALIN.Utilities.StringManipulation
Imports PELTALIN.Utilities.FileSystem
Imports PELTALIN.Utilities.ADOHelper
Imports System.IO.Path

Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet


Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Spatial
Imports PELTALIN.Eyefinder.WinControls
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports PELTALIN.DataCapture.WinControls.PELTALINTabs.DBVersionUpdate
Imports System.Drawing
Imports PELTALIN.ClassLibrary.WinControls.Dialogs
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl
#Region "Methods"
    
    ''' <summary>
    ''' WorkingDataset must already hold its DataDefinition rows, one per sample event to summarise.
    ''' FLCoarse_Data and CWDFuelConstants are appended to and never cleared, so a second call on
    ''' the same dataset adds every row again. FuelConstErr is only ever set to True here, never
    ''' back to False, so the caller decides its starting value.
    ''' </summary>
    Private Sub FillFLCoarse_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)
        Try
            ' Each DataDefinition row's event is looked up once here so the adapter factory gets
            ' the full event list for both methods; a GUID with no matching event adds Nothing to
            ' the list.
            Dim dtEventList As New List(Of SampleEventRow)
            For Each FLSummaryRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                dtEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(FLSummaryRow.SampleEvent_GUID))
            Next
            'Fill CWD
            Dim CWDM As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("E7ECCAE0-BDAD-403F-BD8B-F6AF2CF6E123"))
            ' When the protocol has no method with this GUID, the coarse section is skipped
            ' without an error and only the FWD section can add rows.
            If CWDM Is Nothing Then
                'Do Nothing
            Else
                Dim MTA As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter _
                    (My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, CWDM, dtEventList, My.Application.CurrentPELTALINDataInstance)
                For Each FLSummaryRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' Each sample-data row is one transect record of the event; its attribute
                    ' rows, if any, are the debris pieces tallied on it.
                    For Each transectDataRow As DataRow In MTA.GetSampleDataGivenSampleEvent _
                    (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(FLSummaryRow.SampleEvent_GUID))
                        ' A transect with no attribute rows still yields one row carrying only the
                        ' header and transect values, so the event is not dropped from the table
                        ' when nothing was tallied.
                        If MTA.GetAttributeDataGivenSampleData(transectDataRow).Length = 0 Then
                            Dim newRow As PELTALINSummaryDataSet.FLCoarse_DataRow = WorkingDataset.FLCoarse_Data.NewFLCoarse_DataRow

                            ' Header fields are copied only when set in DataDefinition, because
                            ' reading a null typed column throws; a null field stays unset on the
                            ' new row.
                            If Not FLSummaryRow.IsStrataNull Then newRow.Strata = FLSummaryRow.Strata
                            If Not FLSummaryRow.IsPlotCountNull Then newRow.PlotCount = FLSummaryRow.PlotCount
                            If Not FLSummaryRow.IsRegUnitNull Then newRow.RegUnit = FLSummaryRow.RegUnit
                            If Not FLSummaryRow.IsProjUnitNull Then newRow.ProjUnit = FLSummaryRow.ProjUnit
                            If Not FLSummaryRow.IsMacroplot_GUIDNull Then newRow.Macroplot_GUID = FLSummaryRow.Macroplot_GUID
                            If Not FLSummaryRow.IsMacroplotNull Then newRow.Macroplot = FLSummaryRow.Macroplot
                            If Not FLSummaryRow.IsMonStatusNull Then newRow.MonStatus = FLSummaryRow.MonStatus
                            If Not FLSummaryRow.IsMonStatusOrdNull Then newRow.MonStatusOrd = FLSummaryRow.MonStatusOrd
                            ' NumTran and TranLen come from the transect row rather than the
                            ' summary row, and a DBNull value leaves the field unset.
                            If Not IsDBNull(transectDataRow.Item("NumTran")) Then newRow.NumTran = _
                                CType(transectDataRow.Item("NumTran"), Integer)
                            If Not IsDBNull(transectDataRow.Item("TranLen")) Then newRow.TranLen = _
                                CType(transectDataRow.Item("TranLen"), Double)

                            ' Setting "Default" lets the SG loop below find the default constant
                            ' set for this row even though no piece supplied one.
                            newRow.CWDFuConSt = "Default"

                            ' Rows whose NumTran is zero or less are discarded, so a transect
                            ' recorded with NumTran 0 adds nothing.
                            If newRow.NumTran > 0 Then WorkingDataset.FLCoarse_Data.AddFLCoarse_DataRow(newRow)


                        Else
                            ' One output row is made per debris piece with the transect fields
                            ' repeated on each, so a transect holding 3 pieces with NumTran 4
                            ' gives 3 rows, all carrying NumTran 4.
                            Dim attributeData As DataRow() = MTA.GetAttributeDataGivenSampleData(transectDataRow)
                            For Each Debrisrow As DataRow In attributeData
                                Dim newRow As PELTALINSummaryDataSet.FLCoarse_DataRow = WorkingDataset.FLCoarse_Data.NewFLCoarse_DataRow

                                If Not FLSummaryRow.IsStrataNull Then newRow.Strata = FLSummaryRow.Strata
                                If Not FLSummaryRow.IsPlotCountNull Then newRow.PlotCount = FLSummaryRow.PlotCount
                                If Not FLSummaryRow.IsRegUnitNull Then newRow.RegUnit = FLSummaryRow.RegUnit
                                If Not FLSummaryRow.IsProjUnitNull Then newRow.ProjUnit = FLSummaryRow.ProjUnit
                                If Not FLSummaryRow.IsMacroplot_GUIDNull Then newRow.Macroplot_GUID = FLSummaryRow.Macroplot_GUID
                                If Not FLSummaryRow.IsMacroplotNull Then newRow.Macroplot = FLSummaryRow.Macroplot
                                If Not FLSummaryRow.IsMonStatusNull Then newRow.MonStatus = FLSummaryRow.MonStatus
                                If Not FLSummaryRow.IsMonStatusOrdNull Then newRow.MonStatusOrd = FLSummaryRow.MonStatusOrd
                                If Not IsDBNull(transectDataRow.Item("NumTran")) Then newRow.NumTran = _
                                    CType(transectDataRow.Item("NumTran"), Integer)
                                If Not IsDBNull(transectDataRow.Item("TranLen")) Then newRow.TranLen = _
                                    CType(transectDataRow.Item("TranLen"), Double)

                                ' Piece fields come from the attribute row, each copied only when
                                ' it is not DBNull.
                                If Not IsDBNull(Debrisrow.Item("Transect")) Then newRow.Transect = _
                                    CType(Debrisrow.Item("Transect"), Integer)
                                If Not IsDBNull(Debrisrow.Item("Slope")) Then newRow.Slope = _
                                    CType(Debrisrow.Item("Slope"), Double)
                                If Not IsDBNull(Debrisrow.Item("LogNum")) Then newRow.LogNum = _
                                    CType(Debrisrow.Item("LogNum"), Integer)
                                If Not IsDBNull(Debrisrow.Item("Dia")) Then newRow.Dia = _
                                    CType(Debrisrow.Item("Dia"), Double)
                                If Not IsDBNull(Debrisrow.Item("DecayCl")) Then newRow.DecayCl = _
                                    CType(Debrisrow.Item("DecayCl"), String)
                                ' When the piece has no CWDFuConSt the field stays unset, and the
                                ' SG loop below is then unlikely to find a constant set for the
                                ' row.
                                If Not IsDBNull(Debrisrow.Item("CWDFuConSt")) Then newRow.CWDFuConSt = _
                                    CType(Debrisrow.Item("CWDFuConSt"), String)


                                If newRow.NumTran > 0 Then WorkingDataset.FLCoarse_Data.AddFLCoarse_DataRow(newRow)


                            Next
                        End If
                    Next
                Next
            End If
            'Fill FWD
            Dim FWDM As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12B58320-9DFF-4FD3-8308-199140AD4065"))
            ' Same steps as the coarse section but for the second method; its rows land in the
            ' same FLCoarse_Data table, mixed in with the coarse rows.
            If FWDM Is Nothing Then
            Else
                ' A separate adapter is built for this method, given the same event list as the
                ' first.
                Dim MTA As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter _
                    (My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, FWDM, dtEventList, My.Application.CurrentPELTALINDataInstance)

                For Each FLSummaryRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each transectDataRow As DataRow In MTA.GetSampleDataGivenSampleEvent _
                    (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(FLSummaryRow.SampleEvent_GUID))
                        If MTA.GetAttributeDataGivenSampleData(transectDataRow).Length = 0 Then
                            Dim newRow As PELTALINSummaryDataSet.FLCoarse_DataRow = WorkingDataset.FLCoarse_Data.NewFLCoarse_DataRow

                            If Not FLSummaryRow.IsStrataNull Then newRow.Strata = FLSummaryRow.Strata
                            If Not FLSummaryRow.IsPlotCountNull Then newRow.PlotCount = FLSummaryRow.PlotCount
                            If Not FLSummaryRow.IsRegUnitNull Then newRow.RegUnit = FLSummaryRow.RegUnit
                            If Not FLSummaryRow.IsProjUnitNull Then newRow.ProjUnit = FLSummaryRow.ProjUnit
                            If Not FLSummaryRow.IsMacroplot_GUIDNull Then newRow.Macroplot_GUID = FLSummaryRow.Macroplot_GUID
                            If Not FLSummaryRow.IsMacroplotNull Then newRow.Macroplot = FLSummaryRow.Macroplot
                            If Not FLSummaryRow.IsMonStatusNull Then newRow.MonStatus = FLSummaryRow.MonStatus
                            If Not FLSummaryRow.IsMonStatusOrdNull Then newRow.MonStatusOrd = FLSummaryRow.MonStatusOrd
                            If Not IsDBNull(transectDataRow.Item("NumTran")) Then newRow.NumTran = _
                                CType(transectDataRow.Item("NumTran"), Integer)
                            ' Transect length is multiplied by 3.2808 here but not in the coarse
                            ' section, so a stored 10 becomes 32.808; each section keeps its own
                            ' scaling, so a change to one does not carry over to the other.
                            If Not IsDBNull(transectDataRow.Item("TranLen")) Then newRow.TranLen = _
                                CType(transectDataRow.Item("TranLen"), Double) * 3.2808

                            ' As in the coarse section, the default constant set is named so that
                            ' rows without pieces still match in the SG loop.
                            newRow.CWDFuConSt = "Default"
                            If newRow.NumTran > 0 Then WorkingDataset.FLCoarse_Data.AddFLCoarse_DataRow(newRow)
                        Else
                            Dim attributeData As DataRow() = MTA.GetAttributeDataGivenSampleData(transectDataRow)
                            For Each Debrisrow As DataRow In attributeData

                                Dim newRow As PELTALINSummaryDataSet.FLCoarse_DataRow = WorkingDataset.FLCoarse_Data.NewFLCoarse_DataRow

                                If Not FLSummaryRow.IsStrataNull Then newRow.Strata = FLSummaryRow.Strata
                                If Not FLSummaryRow.IsPlotCountNull Then newRow.PlotCount = FLSummaryRow.PlotCount
                                If Not FLSummaryRow.IsRegUnitNull Then newRow.RegUnit = FLSummaryRow.RegUnit
                                If Not FLSummaryRow.IsProjUnitNull Then newRow.ProjUnit = FLSummaryRow.ProjUnit
                                If Not FLSummaryRow.IsMacroplot_GUIDNull Then newRow.Macroplot_GUID = FLSummaryRow.Macroplot_GUID
                                If Not FLSummaryRow.IsMacroplotNull Then newRow.Macroplot = FLSummaryRow.Macroplot
                                If Not FLSummaryRow.IsMonStatusNull Then newRow.MonStatus = FLSummaryRow.MonStatus
                                If Not FLSummaryRow.IsMonStatusOrdNull Then newRow.MonStatusOrd = FLSummaryRow.MonStatusOrd
                                If Not IsDBNull(transectDataRow.Item("NumTran")) Then newRow.NumTran = _
                                    CType(transectDataRow.Item("NumTran"), Integer)
                                If Not IsDBNull(transectDataRow.Item("TranLen")) Then newRow.TranLen = _
                                    CType(transectDataRow.Item("TranLen"), Double) * 3.2808

                                If Not IsDBNull(Debrisrow.Item("Transect")) Then newRow.Transect = _
                                    CType(Debrisrow.Item("Transect"), Integer)
                                If Not IsDBNull(Debrisrow.Item("Slope")) Then newRow.Slope = _
                                    CType(Debrisrow.Item("Slope"), Double)
                                If Not IsDBNull(Debrisrow.Item("LogNum")) Then newRow.LogNum = _
                                    CType(Debrisrow.Item("LogNum"), Integer)
                                ' With the 0.3937 factor a stored diameter of 5 becomes 1.9685,
                                ' while coarse diameters above are copied unscaled.
                                If Not IsDBNull(Debrisrow.Item("Dia")) Then newRow.Dia = _
                                    CType(Debrisrow.Item("Dia"), Double) * 0.3937 'convert to inch to compare
                                If Not IsDBNull(Debrisrow.Item("DecayCl")) Then newRow.DecayCl = _
                                    CType(Debrisrow.Item("DecayCl"), String)
                                If Not IsDBNull(Debrisrow.Item("CWDFuConSt")) Then newRow.CWDFuConSt = _
                                    CType(Debrisrow.Item("CWDFuConSt"), String)
                                ' The same NumTran filter applies, so fine-debris pieces on a
                                ' transect with NumTran 0 are dropped along with it.
                                If newRow.NumTran > 0 Then WorkingDataset.FLCoarse_Data.AddFLCoarse_DataRow(newRow)
                            Next
                        End If
                    Next
                Next
            End If
            'Fill CWDFuelConstant Table
            For Each fuelconstdr As PELTALINDataSet.FuelConstants_CWDRow In My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.Rows
                ' The constants are copied into WorkingDataset because GetCWDFuelConstantsRows
                ' below searches within that dataset, so this loop has to run before the SG loop.
                Dim newRow As PELTALINSummaryDataSet.CWDFuelConstantsRow = WorkingDataset.CWDFuelConstants.NewCWDFuelConstantsRow
                newRow.CWDFuConSt = fuelconstdr.CWDFuConSt
                newRow.SGTh1 = fuelconstdr.SGTh1
                newRow.SGTh2 = fuelconstdr.SGTh2
                newRow.SGTh3 = fuelconstdr.SGTh3
                newRow.SGTh4 = fuelconstdr.SGTh4
                newRow.SGTh5 = fuelconstdr.SGTh5
                WorkingDataset.CWDFuelConstants.AddCWDFuelConstantsRow(newRow)
            Next
            'fill in SG from fuel constants
            For Each cwdrow As PELTALINSummaryDataSet.FLCoarse_DataRow In WorkingDataset.FLCoarse_Data.Rows
                ' The relation lookup can return several constant sets; only the first is used,
                ' and an empty result means the row has no usable constants.
                If cwdrow.GetCWDFuelConstantsRows.Length > 0 Then
                    ' Any row whose matched set is not named "Default" sets _CustomFuelConstants;
                    ' like FuelConstErr, this flag is only raised here and never cleared.
                    If Not cwdrow.GetCWDFuelConstantsRows()(0).CWDFuConSt = "Default" Then _CustomFuelConstants = True
                    ' The lookup is repeated for each of the five SGTh fields but returns the same
                    ' first set every time.
                    cwdrow.SGTh1 = cwdrow.GetCWDFuelConstantsRows()(0).SGTh1
                    cwdrow.SGTh2 = cwdrow.GetCWDFuelConstantsRows()(0).SGTh2
                    cwdrow.SGTh3 = cwdrow.GetCWDFuelConstantsRows()(0).SGTh3
                    cwdrow.SGTh4 = cwdrow.GetCWDFuelConstantsRows()(0).SGTh4
                    cwdrow.SGTh5 = cwdrow.GetCWDFuelConstantsRows()(0).SGTh5
                Else
                    ' With no matching set the row's SGTh fields stay unset and the error is
                    ' flagged for the caller, while the loop carries on so every remaining row is
                    ' still filled.
                    FuelConstErr = True
                End If
            Next
        Catch ex As Exception
            ' Errors are logged and passed on to the caller, so a partly filled FLCoarse_Data
            ' is not used as if it were complete.
            LogExceptionInFunction(ex, False)
            ' Throw without an argument rethrows the same exception with its original stack trace.
            Throw
        End Try
    End Sub

#End Region 'Methods
End Class
End Namespace
