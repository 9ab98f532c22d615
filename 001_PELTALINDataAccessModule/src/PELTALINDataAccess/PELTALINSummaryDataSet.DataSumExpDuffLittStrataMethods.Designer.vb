Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumExpDuffLitt_StrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumExpDuffLitt_StrataRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property FuelBedDepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFuelBedDep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DataSumExpDuffLitt_StrataRow
            Get
                Return CType(Me.Rows(index),DataSumExpDuffLitt_StrataRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub AddDataSumExpDuffLitt_StrataRow(ByVal row As DataSumExpDuffLitt_StrataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function AddDataSumExpDuffLitt_StrataRow(ByVal Strata As String, ByVal RegUnit As String, ByVal PlotCount As Integer, ByVal ProjUnit As String, ByVal Macroplot_GUID As System.Guid, ByVal Macroplot As String, ByVal MonStatusOrd As Integer, ByVal MonStatus As String, ByVal Litter As Double, ByVal LiveMoss As Double, ByVal DeadMoss As Double, ByVal UpperDuff As Double, ByVal LowerDuff As Double, ByVal Lichen As Double, ByVal Total As Double, ByVal LittDep As Double, ByVal LiveMossDep As Double, ByVal DeadMossDep As Double, ByVal UppDuffDep As Double, ByVal LowDuffDep As Double, ByVal LichenDep As Double, ByVal TotalDep As Double, ByVal FuelBedDep As Double) As DataSumExpDuffLitt_StrataRow
            Dim rowDataSumExpDuffLitt_StrataRow As DataSumExpDuffLitt_StrataRow = CType(Me.NewRow,DataSumExpDuffLitt_StrataRow)
            Dim columnValuesArray() As Object = New Object() {Strata, RegUnit, PlotCount, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, Litter, LiveMoss, DeadMoss, UpperDuff, LowerDuff, Lichen, Total, LittDep, LiveMossDep, DeadMossDep, UppDuffDep, LowDuffDep, LichenDep, TotalDep, FuelBedDep}
            rowDataSumExpDuffLitt_StrataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataSumExpDuffLitt_StrataRow)
            Return rowDataSumExpDuffLitt_StrataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataSumExpDuffLitt_StrataDataTable = CType(MyBase.Clone,DataSumExpDuffLitt_StrataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataSumExpDuffLitt_StrataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStrata = MyBase.Columns("Strata")
            Me.columnRegUnit = MyBase.Columns("RegUnit")
            Me.columnPlotCount = MyBase.Columns("PlotCount")
            Me.columnProjUnit = MyBase.Columns("ProjUnit")
            Me.columnMacroplot_GUID = MyBase.Columns("Macroplot_GUID")
            Me.columnMacroplot = MyBase.Columns("Macroplot")
            Me.columnMonStatusOrd = MyBase.Columns("MonStatusOrd")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnLitter = MyBase.Columns("Litter")
            Me.columnLiveMoss = MyBase.Columns("LiveMoss")
            Me.columnDeadMoss = MyBase.Columns("DeadMoss")
            Me.columnUpperDuff = MyBase.Columns("UpperDuff")
            Me.columnLowerDuff = MyBase.Columns("LowerDuff")
            Me.columnLichen = MyBase.Columns("Lichen")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnLittDep = MyBase.Columns("LittDep")
            Me.columnLiveMossDep = MyBase.Columns("LiveMossDep")
            Me.columnDeadMossDep = MyBase.Columns("DeadMossDep")
            Me.columnUppDuffDep = MyBase.Columns("UppDuffDep")
            Me.columnLowDuffDep = MyBase.Columns("LowDuffDep")
            Me.columnLichenDep = MyBase.Columns("LichenDep")
            Me.columnTotalDep = MyBase.Columns("TotalDep")
            Me.columnFuelBedDep = MyBase.Columns("FuelBedDep")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStrata = New Global.System.Data.DataColumn("Strata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrata)
            Me.columnRegUnit = New Global.System.Data.DataColumn("RegUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegUnit)
            Me.columnPlotCount = New Global.System.Data.DataColumn("PlotCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCount)
            Me.columnProjUnit = New Global.System.Data.DataColumn("ProjUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjUnit)
            Me.columnMacroplot_GUID = New Global.System.Data.DataColumn("Macroplot_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroplot_GUID)
            Me.columnMacroplot = New Global.System.Data.DataColumn("Macroplot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroplot)
            Me.columnMonStatusOrd = New Global.System.Data.DataColumn("MonStatusOrd", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatusOrd)
            Me.columnMonStatus = New Global.System.Data.DataColumn("MonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatus)
            Me.columnLitter = New Global.System.Data.DataColumn("Litter", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLitter)
            Me.columnLiveMoss = New Global.System.Data.DataColumn("LiveMoss", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveMoss)
            Me.columnDeadMoss = New Global.System.Data.DataColumn("DeadMoss", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadMoss)
            Me.columnUpperDuff = New Global.System.Data.DataColumn("UpperDuff", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUpperDuff)
            Me.columnLowerDuff = New Global.System.Data.DataColumn("LowerDuff", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowerDuff)
            Me.columnLichen = New Global.System.Data.DataColumn("Lichen", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLichen)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnLittDep = New Global.System.Data.DataColumn("LittDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLittDep)
            Me.columnLiveMossDep = New Global.System.Data.DataColumn("LiveMossDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveMossDep)
            Me.columnDeadMossDep = New Global.System.Data.DataColumn("DeadMossDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadMossDep)
            Me.columnUppDuffDep = New Global.System.Data.DataColumn("UppDuffDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUppDuffDep)
            Me.columnLowDuffDep = New Global.System.Data.DataColumn("LowDuffDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowDuffDep)
            Me.columnLichenDep = New Global.System.Data.DataColumn("LichenDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLichenDep)
            Me.columnTotalDep = New Global.System.Data.DataColumn("TotalDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalDep)
            Me.columnFuelBedDep = New Global.System.Data.DataColumn("FuelBedDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuelBedDep)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSumExpDuffLitt_StrataRow() As DataSumExpDuffLitt_StrataRow
            Return CType(Me.NewRow,DataSumExpDuffLitt_StrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSumExpDuffLitt_StrataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSumExpDuffLitt_StrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataSumExpDuffLitt_StrataRowChangedEvent) Is Nothing) Then
                RaiseEvent DataSumExpDuffLitt_StrataRowChanged(Me, New DataSumExpDuffLitt_StrataRowChangeEvent(CType(e.Row,DataSumExpDuffLitt_StrataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataSumExpDuffLitt_StrataRowChangingEvent) Is Nothing) Then
                RaiseEvent DataSumExpDuffLitt_StrataRowChanging(Me, New DataSumExpDuffLitt_StrataRowChangeEvent(CType(e.Row,DataSumExpDuffLitt_StrataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataSumExpDuffLitt_StrataRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataSumExpDuffLitt_StrataRowDeleted(Me, New DataSumExpDuffLitt_StrataRowChangeEvent(CType(e.Row,DataSumExpDuffLitt_StrataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataSumExpDuffLitt_StrataRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataSumExpDuffLitt_StrataRowDeleting(Me, New DataSumExpDuffLitt_StrataRowChangeEvent(CType(e.Row,DataSumExpDuffLitt_StrataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSumExpDuffLitt_StrataRow(ByVal row As DataSumExpDuffLitt_StrataRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINSummaryDataSet = New PELTALINSummaryDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DataSumExpDuffLitt_StrataDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DataSum_PilesStrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_PilesStrataRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnMachinePileArea As Global.System.Data.DataColumn
        
        Private columnMachinePileMass As Global.System.Data.DataColumn
        
        Private columnMachinePileLoad As Global.System.Data.DataColumn
        
        Private columnMachineGroundAreaFrac As Global.System.Data.DataColumn
        
        Private columnHandPileArea As Global.System.Data.DataColumn
        
        Private columnHandPileMass As Global.System.Data.DataColumn
        
        Private columnHandPileLoad As Global.System.Data.DataColumn
        
        Private columnHandGroundAreaFrac As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataSum_PilesStrata"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property StrataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStrata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PlotCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property RegUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegUnit
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
