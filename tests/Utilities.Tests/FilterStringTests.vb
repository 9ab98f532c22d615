Imports System.IO
Imports PELTALIN.Utilities
Imports PELTALIN.Utilities.DataSetTools
Imports Xunit

Public Class FilterStringTests
    ''' <summary>
    ''' These read-only keys are shared by all tests. They serve as project units here and are
    ''' reused below as sample event and plot keys.
    ''' </summary>
    Private Shared ReadOnly UnitA As Guid = Guid.NewGuid(), UnitB As Guid = Guid.NewGuid()

    ' A MonitoringStatus-like table: a GUID key, the project unit it belongs to and an order.
    Private Shared Function StatusTable(ByRef keys As List(Of Guid)) As DataTable
        ' The table returns its row keys through keys, in row order, so keys(i) is the GUID of row
        ' i.
        Dim table As New DataTable("MonitoringStatus")
        table.Columns.Add("MonitoringStatus_GUID", GetType(Guid))
        table.Columns.Add("MonitoringStatus_ProjectUnit_GUID", GetType(Guid))
        table.Columns.Add("MonitoringStatus_Order", GetType(Integer))
        keys = New List(Of Guid)
        ' UnitA gets orders 0, 1, 2 and UnitB gets orders 0, 1. The order values repeat across
        ' units, which is what makes the move test meaningful.
        For Each entry In {(UnitA, 0), (UnitA, 1), (UnitA, 2), (UnitB, 0), (UnitB, 1)}
            keys.Add(Guid.NewGuid())
            table.Rows.Add(keys.Last(), entry.Item1, entry.Item2)
        Next
        Return table
    End Function

    <Fact>
    Public Sub OrderTableMove_RenumbersOnlyTheRowsOfTheFilteredProjectUnit()
        Dim keys As List(Of Guid) = Nothing
        Dim table As DataTable = StatusTable(keys)
        ' As ProjectUnit_Builder moves a monitoring status up within its project unit.
        Dim mover As New DataTableTools.OrderTable(Of DataTable)
        ' Row 2 (UnitA, order 2) moves up and swaps with UnitA's order 1. UnitB's rows also hold
        ' orders 0 and 1, but the filter keeps them out of the renumbering.
        mover.Move(table, DataViewTools.GetFilterStringByGuid("MonitoringStatus_ProjectUnit_GUID", UnitA),
                   keys(2), "MonitoringStatus_GUID", "MonitoringStatus_Order", DataTableTools.OrderTable(Of DataTable).UpOrDown.Up)
        ' The orders go from {0,1,2,0,1} to {0,2,1,0,1}. Only rows 1 and 2 change.
        Assert.Equal({0, 2, 1, 0, 1}, table.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("MonitoringStatus_Order"))).ToArray())
    End Sub

    <Fact>
    Public Sub GuidListFilters_SplitTheTableAndCombineWithAndOrNot()
        Dim keys As List(Of Guid) = Nothing
        Dim table As DataTable = StatusTable(keys)
        ' Parses a comma-and-space separated string into the GUIDs of rows 0 and 3.
        Dim chosen As List(Of Guid) = DataViewTools.TransformGuidStringsToList(keys(0).ToString & ", " & keys(3).ToString)
        ' False builds an inclusion filter, matching those two rows.
        Dim assigned As String = DataViewTools.GetFilterStringByGuids("MonitoringStatus_GUID", chosen, False)
        Assert.Equal(2, New DataView(table, assigned, "", DataViewRowState.CurrentRows).Count)
        ' SpeciesPickList_Builder turns the assigned filter into the available one by text.
        Assert.Equal(3, table.Select(assigned.Replace("MonitoringStatus_GUID IN (Convert", "MonitoringStatus_GUID NOT IN (Convert")).Length)
        ' True builds the negated filter directly: 5 rows less the 2 chosen leaves 3.
        Assert.Equal(3, table.Select(DataViewTools.GetFilterStringByGuids("MonitoringStatus_GUID", chosen, True)).Length)
        ' The rows chosen are UnitA's row 0 and UnitB's row 3, so adding the UnitB condition
        ' leaves only row 3.
        Assert.Single(table.Select("(" & assigned & ") AND " & DataViewTools.GetFilterStringByGuid("MonitoringStatus_ProjectUnit_GUID", UnitB)))
        ' A single-GUID filter can be negated by prefixing NOT, excluding row 1 and leaving 4.
        Assert.Equal(4, table.Select("NOT " & DataViewTools.GetFilterStringByGuid("MonitoringStatus_GUID", keys(1))).Length)
        ' Nothing chosen: the assigned grid is empty and the available one shows everything.
        Assert.Empty(table.Select(DataViewTools.GetFilterStringByGuids("MonitoringStatus_GUID", New List(Of Guid))))
        ' Nothing parses to a list that, negated, matches all 5 rows.
        Assert.Equal(5, table.Select(DataViewTools.GetFilterStringByGuids("MonitoringStatus_GUID", DataViewTools.TransformGuidStringsToList(Nothing), True)).Length)
        ' Excluding order 0 leaves the rows with orders 1, 2 and 1.
        Assert.Equal(3, table.Select(DataViewTools.GetFilterStringIntegers("MonitoringStatus_Order", New List(Of Integer) From {0}, True)).Length)
    End Sub

    <Fact>
    Public Sub ImportFilters_MatchAGuidKeptAsTextAndGuidLiteralLists()
        Dim data As New DataTable()
        data.Columns.Add("AttributeData_Value", GetType(String))
        data.Columns.Add("Species_GUID", GetType(Guid))
        ' The text is stored in upper case while Guid.ToString gives lower case, so this match
        ' depends on a comparison that ignores case.
        data.Rows.Add(UnitA.ToString.ToUpper, UnitA)
        data.Rows.Add("12.5", UnitB)
        Assert.Single(data.Select(DataViewTools.GetFilterString("AttributeData_Value", UnitA)))
        Assert.Single(data.Select(DataViewTools.GetFilterString("AttributeData_Value", "12.5")))
        ' GuidToSQL_String yields literals usable inside an IN list. Excluding UnitA and the empty
        ' GUID leaves only the UnitB row.
        Assert.Single(data.Select("Species_GUID NOT IN (" & GUIDTools.GuidToSQL_String(UnitA) & ", " & GUIDTools.GuidToSQL_String(Guid.Empty) & ")"))
    End Sub

    <Fact>
    Public Sub GetRelatedGUIDs_ReadsCurrentLinksOnceEach()
        Dim link As New DataTable("MM_SampleEvent_Protocol")
        link.Columns.Add("MM_SampleEvent_GUID", GetType(Guid))
        link.Columns.Add("MM_Protocol_GUID", GetType(Guid))
        Dim p1 As Guid = Guid.NewGuid(), p2 As Guid = Guid.NewGuid(), p3 As Guid = Guid.NewGuid()
        link.Rows.Add(UnitA, p1) : link.Rows.Add(UnitA, p2) : link.Rows.Add(UnitB, p2) : link.Rows.Add(UnitA, p3)
        link.AcceptChanges()
        ' Links are A-p1, A-p2, B-p2 and A-p3. Deleting A-p3 after AcceptChanges leaves it as a
        ' deleted row, which the lookups must skip.
        link.Rows(3).Delete()
        Assert.Equal({p1, p2}, RelationshipTools.GetRelatedGUIDs(link, "MM_SampleEvent_GUID", UnitA, "MM_Protocol_GUID"))
        ' The union of A's {p1,p2} and B's {p2} lists p2 only once.
        Assert.Equal({p1, p2}, RelationshipTools.GetRelatedGUIDs(link, "MM_SampleEvent_GUID", {UnitA, UnitB}, "MM_Protocol_GUID", RelationshipTools.VennArgVar.Union))
    End Sub

    <Fact>
    Public Sub DataSetHelper_JoinsThroughTheRelationsItCarriesAndGroups()
        ' The chain QueryBuilder runs: link -> sample event -> macro plot, then one row per visit.
        Dim ds As New DataSet()
        Dim plot As DataTable = ds.Tables.Add("MacroPlot")
        plot.Columns.Add("MacroPlot_GUID", GetType(Guid)) : plot.Columns.Add("MacroPlot_Name", GetType(String))
        Dim visit As DataTable = ds.Tables.Add("SampleEvent")
        visit.Columns.Add("SampleEvent_GUID", GetType(Guid)) : visit.Columns.Add("SampleEvent_Plot_GUID", GetType(Guid))
        Dim link As DataTable = ds.Tables.Add("MM_SampleEvent_Protocol")
        link.Columns.Add("MM_SampleEvent_GUID", GetType(Guid)) : link.Columns.Add("MM_Protocol_GUID", GetType(Guid)) : link.Columns.Add("Cover", GetType(Double))
        ' The relation names become field prefixes in the join lists below, as "relation.column".
        ds.Relations.Add("MacroPlot_SampleEvent_FK", plot.Columns(0), visit.Columns(1))
        ds.Relations.Add("SampleEvent_MM_SampleEvent_Protocol_FK", visit.Columns(0), link.Columns(0))
        plot.Rows.Add(UnitA, "Plot A")
        ' The visit's key is UnitB and its plot key is UnitA, so the visit row points at the plot
        ' row.
        visit.Rows.Add(UnitB, UnitA)
        link.Rows.Add(UnitB, Guid.NewGuid(), 2.5) : link.Rows.Add(UnitB, Guid.NewGuid(), 1.0)
        Dim helper As New DataSetHelper(ds)
        Dim first As DataTable = helper.SelectJoinInto("", link, "MM_Protocol_GUID, SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_GUID, SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_Plot_GUID, Cover", "", "")
        ' This relies on the first join adding its result to ds, together with a relation from
        ' MacroPlot named "MacroPlot_<result table>_FK".
        Dim second As DataTable = helper.SelectJoinInto("", ds.Tables(first.TableName), "SampleEvent_GUID, MacroPlot_" & first.TableName & "_FK.MacroPlot_Name, Cover", "MacroPlot_Name = 'Plot A'", "")
        Assert.Equal(2, second.Rows.Count)
        ' Both link rows share one visit, so they fold into one row: Cover 2.5 + 1.0 = 3.5 and a
        ' count of 2.
        Dim grouped As DataTable = helper.SelectGroupByInto("", ds.Tables(second.TableName), "SampleEvent_GUID, MacroPlot_Name, sum(Cover) sum_Cover, count(SampleEvent_GUID) RowCount", "", "SampleEvent_GUID", True)
        ' CObj makes the expected array an Object array, matching ItemArray.
        Assert.Equal({CObj(UnitB), "Plot A", 3.5, 2}, grouped.Rows.Cast(Of DataRow).Single().ItemArray)
    End Sub

    <Fact>
    Public Sub ExportFileAndSettingsFile_RoundTrip()
        Dim file As String = Path.GetTempFileName()
        Try
            Dim export As New DataSet("PELTALINExportImport")
            Dim version As DataTable = export.Tables.Add("Schema_Version")
            version.Columns.Add("Schema_Version", GetType(String)) : version.Columns.Add("Unit_GUID", GetType(Guid))
            version.Rows.Add("3.2.1", UnitA)
            ' Reading Unit_GUID back as a Guid, not text, shows the column types survive the round
            ' trip.
            XMLTools.WriteDatasetXMLFile(export, file)
            Assert.Equal("3.2.1", XMLTools.FindSchemaVersion(file))
            Assert.Equal(UnitA, XMLTools.ReadXML(file).Tables("Schema_Version").Rows(0)("Unit_GUID"))
            ' The skeleton Analysis_Builder writes before saving its settings.
            IO.File.WriteAllText(file, "<?xml version=""1.0""?><doc><appSettings></appSettings><appArrays></appArrays></doc>")
            ' A second write to the same key replaces the first, so the read returns "2".
            Configuration.WriteSetting("Strata", "1", file) : Configuration.WriteSetting("Strata", "2", file)
            Configuration.WriteArray("Macroplots", New ArrayList From {"a", "b"}, file)
            Assert.Equal("2", Configuration.ReadSetting("Strata", file))
            Assert.Equal(New ArrayList From {"a", "b"}, Configuration.ReadArray("Macroplots", file))
            ' An array that was never written reads as Nothing, not as an empty list.
            Assert.Null(Configuration.ReadArray("MonitoringStatus", file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ' The protocol tables GetDataTableErrors labels through: methods, their sample attributes and codes.
    Private Shared Function AttributeSet() As DataSet
        Dim ds As New DataSet()
        Dim method As DataTable = ds.Tables.Add("Method")
        method.Columns.Add("Method_GUID", GetType(Guid)) : method.Columns.Add("Method_Name", GetType(String))
        ' Primary keys on each table let the error labelling find parent rows by GUID.
        method.PrimaryKey = {method.Columns(0)}
        Dim att As DataTable = ds.Tables.Add("SampleAttribute")
        att.Columns.Add("SampleAtt_GUID", GetType(Guid)) : att.Columns.Add("SampleAtt_Method_GUID", GetType(Guid)) : att.Columns.Add("SampleAtt_FieldName", GetType(String))
        att.PrimaryKey = {att.Columns(0)}
        Dim code As DataTable = ds.Tables.Add("SampleAttributeCode")
        code.Columns.Add("SampleAttributeCode_GUID", GetType(Guid)) : code.Columns.Add("SampleAttributeCode_SampleAttribute_GUID", GetType(Guid)) : code.Columns.Add("SampleAttributeCode_Code", GetType(String))
        code.PrimaryKey = {code.Columns(0)}
        Return ds
    End Function

    <Fact>
    Public Sub DataTableErrors_LabelAnAttributeWhoseMethodHasNoName()
        Dim ds As DataSet = AttributeSet()
        ds.Tables("Method").Rows.Add(UnitA, DBNull.Value)
        Dim row As DataRow = ds.Tables("SampleAttribute").Rows.Add(Guid.NewGuid(), UnitA, "Depth")
        row.SetColumnError("SampleAtt_FieldName", "Value required")
        ' With no method name, the label falls back to the method's GUID. Note the two spaces
        ' before the dash.
        Assert.Equal({"Method " & UnitA.ToString & "  - Attribute Depth - Value required"}, DataTableTools.GetDataTableErrors(ds.Tables("SampleAttribute")))
    End Sub

    <Fact>
    Public Sub DataTableErrors_LabelACodeWhoseAttributeHasNoMethod()
        Dim ds As DataSet = AttributeSet()
        Dim attribute As Guid = Guid.NewGuid(), code As Guid = Guid.NewGuid()
        ' The attribute has no method, so the label for its code shrinks to the code's own GUID
        ' followed by the error.
        ds.Tables("SampleAttribute").Rows.Add(attribute, DBNull.Value, "Depth")
        Dim row As DataRow = ds.Tables("SampleAttributeCode").Rows.Add(code, attribute, "D")
        row.SetColumnError("SampleAttributeCode_Code", "Code required")
        Assert.Equal({code.ToString & " Code required"}, DataTableTools.GetDataTableErrors(ds.Tables("SampleAttributeCode")))
    End Sub

    <Fact>
    Public Sub ValueToCsv_QuotesALineBreakSoTheLineReadsBackWhole()
        Dim csv As New GenericParsing.ExportUtilities
        ' Only the middle value holds a line break. Quoting it keeps the whole line one record.
        Dim line As String = csv.ValueToCsv("Plot 1") & "," & csv.ValueToCsv("first" & vbCrLf & "second") & "," & csv.ValueToCsv("end")
        Using parser As New FileIO.TextFieldParser(New StringReader(line))
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            ' Read with quoted fields on, the line gives three fields and keeps the CRLF inside
            ' the second.
            Assert.Equal({"Plot 1", "first" & vbCrLf & "second", "end"}, parser.ReadFields())
        End Using
    End Sub
End Class
