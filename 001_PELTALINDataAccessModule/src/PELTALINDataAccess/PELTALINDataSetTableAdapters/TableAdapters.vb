Namespace PELTALINDataAccess.PELTALINDataSetTableAdapters

    ' The SQL Server table adapters of PELTALINDataSet that have no generated file, in short form
    ' (SqlTableAdapter): the selects are the ones SqlCEQuery names for each table.

    Public Class CandidatePlotTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' Three arguments: the table name, its full select, and a second SqlCEQuery select
            ' whose name carries the RegUnit prefix. Tables built with only two arguments, such as
            ' FuelConstants_DL below, pass no such second query.
            MyBase.New("CandidatePlot", SqlCEQuery.Sel_CandidatePlot, SqlCEQuery.Sel_RegUnitCandidatePlot)
        End Sub
    End Class

    Public Class DataGridViewSettingsTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' Only a name and a single select are passed, so this adapter has no RegUnit query to
            ' fall back on.
            MyBase.New("DataGridViewSettings", SqlCEQuery.Sel_DataGridViewSettings)
        End Sub
        ''' <summary>
        ''' FillBy adds no filter of its own. It forwards the same table to the inherited
        ''' one-argument Fill and returns that call's result unchanged, so either method can be
        ''' called with the same outcome.
        ''' </summary>
        Public Function FillBy(ByVal dataTable As DataTable) As Integer
            Return Fill(dataTable)
        End Function
    End Class

    Public Class FuelConstants_DLTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("FuelConstants_DL", SqlCEQuery.Sel_FuelConstants_DL)
        End Sub
    End Class

    Public Class FuelConstants_VegTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("FuelConstants_Veg", SqlCEQuery.Sel_FuelConstants_Veg)
        End Sub
    End Class

    Public Class LocalSpeciesTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' Like CandidatePlot, LocalSpecies gets both a full select and a RegUnit select.
            MyBase.New("LocalSpecies", SqlCEQuery.Sel_LocalSpecies, SqlCEQuery.Sel_RegUnitLocalSpecies)
        End Sub
    End Class

    Public Class MM_LocalSpecies_SpeciesPickListTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_LocalSpecies_SpeciesPickList", SqlCEQuery.Sel_MM_LocalSpecies_SpeciesPickList, SqlCEQuery.Sel_RegUnitMM_LocalSpecies_SpeciesPickList)
        End Sub
    End Class

    Public Class MM_MonitoringStatus_SampleEventTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_MonitoringStatus_SampleEvent", SqlCEQuery.Sel_MM_MonitoringStatus_SampleEvent, SqlCEQuery.Sel_RegUnitMM_MonitoringStatus_SampleEvent)
        End Sub
    End Class

    Public Class MM_SampleEvent_ProtocolTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_SampleEvent_Protocol", SqlCEQuery.Sel_MM_SampleEvent_Protocol, SqlCEQuery.Sel_RegUnitMM_SampleEvent_Protocol)
        End Sub
    End Class

    Public Class MacroPlotTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MacroPlot", SqlCEQuery.Sel_MacroPlot, SqlCEQuery.Sel_RegUnitMacroPlot)
        End Sub
    End Class

    Public Class MasterSpeciesTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' MasterSpecies is built without a RegUnit select.
            MyBase.New("MasterSpecies", SqlCEQuery.Sel_MasterSpecies)
        End Sub
    End Class

    Public Class MonitoringStatusTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MonitoringStatus", SqlCEQuery.Sel_MonitoringStatus, SqlCEQuery.Sel_RegUnitMonitoringStatus)
        End Sub
    End Class

    Public Class Schema_VersionTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("Schema_Version", SqlCEQuery.Sel_SchemaVersion)
        End Sub
    End Class

    Public Class SettingsTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("Settings", SqlCEQuery.Sel_Settings)
        End Sub
        ''' <summary>
        ''' Same pass-through as DataGridViewSettingsTableAdapter.FillBy: it adds no filter and
        ''' returns Fill's result as is.
        ''' </summary>
        Public Function FillBy(ByVal dataTable As DataTable) As Integer
            Return Fill(dataTable)
        End Function
    End Class

End Namespace

Namespace PELTALINDataAccess.PELTALINSummaryDataSetTableAdapters

    ''' <summary>
    ''' The plot report of a registration unit: the stored procedure sp_PlotReport.
    ''' </summary>
    Public Class sp_PlotReportTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' The procedure name fills both places, the table name and the select text.
            MyBase.New("sp_PlotReport", "sp_PlotReport")
        End Sub
        Public Overrides Function Fill(ByVal dataTable As DataTable, ByVal RegUnit As Guid) As Integer
            Dim command As SqlClient.SqlCommand = NewCommand("sp_PlotReport")
            ' Without StoredProcedure, the text would run as a plain batch and the parameter added
            ' below would not be passed to the procedure.
            command.CommandType = CommandType.StoredProcedure
            ' AddWithValue infers the SQL type from the Guid value, which maps to
            ' uniqueidentifier.
            command.Parameters.AddWithValue("@RegistrationUnitGuid", RegUnit)
            ' FillWith receives this ready command, so the table is loaded from the procedure's
            ' result set, and its return value is passed back unchanged.
            Return FillWith(dataTable, command)
        End Function
    End Class

End Namespace
