Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_RarePlantsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_RarePlantsRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnSpp_GUID As Global.System.Data.DataColumn
        
        Private columnSpecies As Global.System.Data.DataColumn
        
        Private columnPlantNo As Global.System.Data.DataColumn
        
        Private columnDistAlongBL As Global.System.Data.DataColumn
        
        Private columnDistFromBL As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnStage As Global.System.Data.DataColumn
        
        Private columnMaxDia As Global.System.Data.DataColumn
        
        Private columnDia2 As Global.System.Data.DataColumn
        
        Private columnHeight As Global.System.Data.DataColumn
        
        Private columnStems As Global.System.Data.DataColumn
        
        Private columnFlowers As Global.System.Data.DataColumn
        
        Private columnFruits As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnUV1 As Global.System.Data.DataColumn
        
        Private columnUV2 As Global.System.Data.DataColumn
        
        Private columnUV3 As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_RarePlantsRowDeleting As DataSum_RarePlantsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_RarePlantsRowDeleted As DataSum_RarePlantsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddDataSum_RarePlantsRow(ByVal row As DataSum_RarePlantsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddDataSum_RarePlantsRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal Spp_GUID As System.Guid,  _
                    ByVal Species As String,  _
                    ByVal PlantNo As Integer,  _
                    ByVal DistAlongBL As Double,  _
                    ByVal DistFromBL As Double,  _
                    ByVal Status As String,  _
                    ByVal Stage As String,  _
                    ByVal MaxDia As Double,  _
                    ByVal Dia2 As Double,  _
                    ByVal Height As Double,  _
                    ByVal Stems As Integer,  _
                    ByVal Flowers As Integer,  _
                    ByVal Fruits As Integer,  _
                    ByVal Comment As String,  _
                    ByVal UV1 As String,  _
                    ByVal UV2 As String,  _
                    ByVal UV3 As String) As DataSum_RarePlantsRow
            Dim rowDataSum_RarePlantsRow As DataSum_RarePlantsRow = CType(Me.NewRow,DataSum_RarePlantsRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, Spp_GUID, Species, PlantNo, DistAlongBL, DistFromBL, Status, Stage, MaxDia, Dia2, Height, Stems, Flowers, Fruits, Comment, UV1, UV2, UV3}
            rowDataSum_RarePlantsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataSum_RarePlantsRow)
            Return rowDataSum_RarePlantsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataSum_RarePlantsDataTable = CType(MyBase.Clone,DataSum_RarePlantsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataSum_RarePlantsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStrata = MyBase.Columns("Strata")
            Me.columnPlotCount = MyBase.Columns("PlotCount")
            Me.columnRegUnit = MyBase.Columns("RegUnit")
            Me.columnProjUnit = MyBase.Columns("ProjUnit")
            Me.columnMacroplot_GUID = MyBase.Columns("Macroplot_GUID")
            Me.columnMacroplot = MyBase.Columns("Macroplot")
            Me.columnMonStatusOrd = MyBase.Columns("MonStatusOrd")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnSpp_GUID = MyBase.Columns("Spp_GUID")
            Me.columnSpecies = MyBase.Columns("Species")
            Me.columnPlantNo = MyBase.Columns("PlantNo")
            Me.columnDistAlongBL = MyBase.Columns("DistAlongBL")
            Me.columnDistFromBL = MyBase.Columns("DistFromBL")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnStage = MyBase.Columns("Stage")
            Me.columnMaxDia = MyBase.Columns("MaxDia")
            Me.columnDia2 = MyBase.Columns("Dia2")
            Me.columnHeight = MyBase.Columns("Height")
            Me.columnStems = MyBase.Columns("Stems")
            Me.columnFlowers = MyBase.Columns("Flowers")
            Me.columnFruits = MyBase.Columns("Fruits")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnUV1 = MyBase.Columns("UV1")
            Me.columnUV2 = MyBase.Columns("UV2")
            Me.columnUV3 = MyBase.Columns("UV3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStrata = New Global.System.Data.DataColumn("Strata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrata)
            Me.columnPlotCount = New Global.System.Data.DataColumn("PlotCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCount)
            Me.columnRegUnit = New Global.System.Data.DataColumn("RegUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegUnit)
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
            Me.columnSpp_GUID = New Global.System.Data.DataColumn("Spp_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpp_GUID)
            Me.columnSpecies = New Global.System.Data.DataColumn("Species", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpecies)
            Me.columnPlantNo = New Global.System.Data.DataColumn("PlantNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlantNo)
            Me.columnDistAlongBL = New Global.System.Data.DataColumn("DistAlongBL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDistAlongBL)
            Me.columnDistFromBL = New Global.System.Data.DataColumn("DistFromBL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDistFromBL)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnStage = New Global.System.Data.DataColumn("Stage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStage)
            Me.columnMaxDia = New Global.System.Data.DataColumn("MaxDia", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaxDia)
            Me.columnDia2 = New Global.System.Data.DataColumn("Dia2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDia2)
            Me.columnHeight = New Global.System.Data.DataColumn("Height", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeight)
            Me.columnStems = New Global.System.Data.DataColumn("Stems", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStems)
            Me.columnFlowers = New Global.System.Data.DataColumn("Flowers", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlowers)
            Me.columnFruits = New Global.System.Data.DataColumn("Fruits", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFruits)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnUV1 = New Global.System.Data.DataColumn("UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV1)
            Me.columnUV2 = New Global.System.Data.DataColumn("UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV2)
            Me.columnUV3 = New Global.System.Data.DataColumn("UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV3)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
            Me.columnSpecies.MaxLength = 50
            Me.columnStatus.MaxLength = 50
            Me.columnStage.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSum_RarePlantsRow() As DataSum_RarePlantsRow
            Return CType(Me.NewRow,DataSum_RarePlantsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSum_RarePlantsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSum_RarePlantsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataSum_RarePlantsRowChangedEvent) Is Nothing) Then
                RaiseEvent DataSum_RarePlantsRowChanged(Me, New DataSum_RarePlantsRowChangeEvent(CType(e.Row,DataSum_RarePlantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataSum_RarePlantsRowChangingEvent) Is Nothing) Then
                RaiseEvent DataSum_RarePlantsRowChanging(Me, New DataSum_RarePlantsRowChangeEvent(CType(e.Row,DataSum_RarePlantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataSum_RarePlantsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataSum_RarePlantsRowDeleted(Me, New DataSum_RarePlantsRowChangeEvent(CType(e.Row,DataSum_RarePlantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataSum_RarePlantsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataSum_RarePlantsRowDeleting(Me, New DataSum_RarePlantsRowChangeEvent(CType(e.Row,DataSum_RarePlantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSum_RarePlantsRow(ByVal row As DataSum_RarePlantsRow)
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
            attribute2.FixedValue = "DataSum_RarePlantsDataTable"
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
    Partial Public Class FuelCalcStrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelCalcStrataRow)
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnPlotFK As Global.System.Data.DataColumn
        
        Private columnPlotId As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnDuffLoad As Global.System.Data.DataColumn
        
        Private columnDuffDepth As Global.System.Data.DataColumn
        
        Private columnLitterLoad As Global.System.Data.DataColumn
        
        Private columnLichenLoad As Global.System.Data.DataColumn
        
        Private columnLiveMossLoad As Global.System.Data.DataColumn
        
        Private columnDeadMossLoad As Global.System.Data.DataColumn
        
        Private columnOneHour As Global.System.Data.DataColumn
        
        Private columnTenHour As Global.System.Data.DataColumn
        
        Private columnHundredHour As Global.System.Data.DataColumn
        
        Private columnThousandHourDc1Sz1 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc1Sz2 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc1Sz3 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc1Sz4 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc1Sz5 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc2Sz1 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc2Sz2 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc2Sz3 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc2Sz4 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc2Sz5 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc3Sz1 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc3Sz2 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc3Sz3 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc3Sz4 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc3Sz5 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc4Sz1 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc4Sz2 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc4Sz3 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc4Sz4 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc4Sz5 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc5Sz1 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc5Sz2 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc5Sz3 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc5Sz4 As Global.System.Data.DataColumn
        
        Private columnThousandHourDc5Sz5 As Global.System.Data.DataColumn
        
        Private columnGrassLoadDead As Global.System.Data.DataColumn
        
        Private columnGrassLoadLive As Global.System.Data.DataColumn
        
        Private columnShrubLoadDead As Global.System.Data.DataColumn
        
        Private columnShrubLoadLive As Global.System.Data.DataColumn
        
        Private columnLitterSAV As Global.System.Data.DataColumn
        
        Private columnShrubLiveSAV As Global.System.Data.DataColumn
        
        Private columnGrassSAV As Global.System.Data.DataColumn
        
        Private columnWoodySAVOneHr As Global.System.Data.DataColumn
        
        Private columnFuelBedDepth As Global.System.Data.DataColumn
        
        Private columnShrubLiveHeatContent As Global.System.Data.DataColumn
        
        Private columnTotalPileArea As Global.System.Data.DataColumn
        
        Private columnTotalPileMass As Global.System.Data.DataColumn
        
        Private columnFractionGroundAreaPileCovered As Global.System.Data.DataColumn
        
        Private columnPileLoadWholePlot As Global.System.Data.DataColumn
        
        Private columnCanopyBaseHeight As Global.System.Data.DataColumn
        
        Private columnStandHeight As Global.System.Data.DataColumn
        
        Private columnCanopyBulkDensity As Global.System.Data.DataColumn
        
        Private columnCanopyFuelLoad As Global.System.Data.DataColumn
        
        Private columnCanopyCover As Global.System.Data.DataColumn
        
        Private columnSurfaceFuelModel As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FuelCalcStrata"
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
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PlotFKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotFK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PlotIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlotId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property MonStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property MonStatusOrdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonStatusOrd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DuffLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDuffLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DuffDepthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDuffDepth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LitterLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLitterLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LichenLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLichenLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LiveMossLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLiveMossLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DeadMossLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeadMossLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property OneHourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOneHour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TenHourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTenHour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property HundredHourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHundredHour
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
