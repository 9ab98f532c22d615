Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcStrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelCalcStrataRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnPlotFK = MyBase.Columns("PlotFK")
            Me.columnPlotId = MyBase.Columns("PlotId")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnMonStatusOrd = MyBase.Columns("MonStatusOrd")
            Me.columnDuffLoad = MyBase.Columns("DuffLoad")
            Me.columnDuffDepth = MyBase.Columns("DuffDepth")
            Me.columnLitterLoad = MyBase.Columns("LitterLoad")
            Me.columnLichenLoad = MyBase.Columns("LichenLoad")
            Me.columnLiveMossLoad = MyBase.Columns("LiveMossLoad")
            Me.columnDeadMossLoad = MyBase.Columns("DeadMossLoad")
            Me.columnOneHour = MyBase.Columns("OneHour")
            Me.columnTenHour = MyBase.Columns("TenHour")
            Me.columnHundredHour = MyBase.Columns("HundredHour")
            Me.columnThousandHourDc1Sz1 = MyBase.Columns("ThousandHourDc1Sz1")
            Me.columnThousandHourDc1Sz2 = MyBase.Columns("ThousandHourDc1Sz2")
            Me.columnThousandHourDc1Sz3 = MyBase.Columns("ThousandHourDc1Sz3")
            Me.columnThousandHourDc1Sz4 = MyBase.Columns("ThousandHourDc1Sz4")
            Me.columnThousandHourDc1Sz5 = MyBase.Columns("ThousandHourDc1Sz5")
            Me.columnThousandHourDc2Sz1 = MyBase.Columns("ThousandHourDc2Sz1")
            Me.columnThousandHourDc2Sz2 = MyBase.Columns("ThousandHourDc2Sz2")
            Me.columnThousandHourDc2Sz3 = MyBase.Columns("ThousandHourDc2Sz3")
            Me.columnThousandHourDc2Sz4 = MyBase.Columns("ThousandHourDc2Sz4")
            Me.columnThousandHourDc2Sz5 = MyBase.Columns("ThousandHourDc2Sz5")
            Me.columnThousandHourDc3Sz1 = MyBase.Columns("ThousandHourDc3Sz1")
            Me.columnThousandHourDc3Sz2 = MyBase.Columns("ThousandHourDc3Sz2")
            Me.columnThousandHourDc3Sz3 = MyBase.Columns("ThousandHourDc3Sz3")
            Me.columnThousandHourDc3Sz4 = MyBase.Columns("ThousandHourDc3Sz4")
            Me.columnThousandHourDc3Sz5 = MyBase.Columns("ThousandHourDc3Sz5")
            Me.columnThousandHourDc4Sz1 = MyBase.Columns("ThousandHourDc4Sz1")
            Me.columnThousandHourDc4Sz2 = MyBase.Columns("ThousandHourDc4Sz2")
            Me.columnThousandHourDc4Sz3 = MyBase.Columns("ThousandHourDc4Sz3")
            Me.columnThousandHourDc4Sz4 = MyBase.Columns("ThousandHourDc4Sz4")
            Me.columnThousandHourDc4Sz5 = MyBase.Columns("ThousandHourDc4Sz5")
            Me.columnThousandHourDc5Sz1 = MyBase.Columns("ThousandHourDc5Sz1")
            Me.columnThousandHourDc5Sz2 = MyBase.Columns("ThousandHourDc5Sz2")
            Me.columnThousandHourDc5Sz3 = MyBase.Columns("ThousandHourDc5Sz3")
            Me.columnThousandHourDc5Sz4 = MyBase.Columns("ThousandHourDc5Sz4")
            Me.columnThousandHourDc5Sz5 = MyBase.Columns("ThousandHourDc5Sz5")
            Me.columnGrassLoadDead = MyBase.Columns("GrassLoadDead")
            Me.columnGrassLoadLive = MyBase.Columns("GrassLoadLive")
            Me.columnShrubLoadDead = MyBase.Columns("ShrubLoadDead")
            Me.columnShrubLoadLive = MyBase.Columns("ShrubLoadLive")
            Me.columnLitterSAV = MyBase.Columns("LitterSAV")
            Me.columnShrubLiveSAV = MyBase.Columns("ShrubLiveSAV")
            Me.columnGrassSAV = MyBase.Columns("GrassSAV")
            Me.columnWoodySAVOneHr = MyBase.Columns("WoodySAVOneHr")
            Me.columnFuelBedDepth = MyBase.Columns("FuelBedDepth")
            Me.columnShrubLiveHeatContent = MyBase.Columns("ShrubLiveHeatContent")
            Me.columnTotalPileArea = MyBase.Columns("TotalPileArea")
            Me.columnTotalPileMass = MyBase.Columns("TotalPileMass")
            Me.columnFractionGroundAreaPileCovered = MyBase.Columns("FractionGroundAreaPileCovered")
            Me.columnPileLoadWholePlot = MyBase.Columns("PileLoadWholePlot")
            Me.columnCanopyBaseHeight = MyBase.Columns("CanopyBaseHeight")
            Me.columnStandHeight = MyBase.Columns("StandHeight")
            Me.columnCanopyBulkDensity = MyBase.Columns("CanopyBulkDensity")
            Me.columnCanopyFuelLoad = MyBase.Columns("CanopyFuelLoad")
            Me.columnCanopyCover = MyBase.Columns("CanopyCover")
            Me.columnSurfaceFuelModel = MyBase.Columns("SurfaceFuelModel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnPlotFK = New Global.System.Data.DataColumn("PlotFK", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotFK)
            Me.columnPlotId = New Global.System.Data.DataColumn("PlotId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotId)
            Me.columnMonStatus = New Global.System.Data.DataColumn("MonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatus)
            Me.columnMonStatusOrd = New Global.System.Data.DataColumn("MonStatusOrd", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatusOrd)
            Me.columnDuffLoad = New Global.System.Data.DataColumn("DuffLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffLoad)
            Me.columnDuffDepth = New Global.System.Data.DataColumn("DuffDepth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffDepth)
            Me.columnLitterLoad = New Global.System.Data.DataColumn("LitterLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLitterLoad)
            Me.columnLichenLoad = New Global.System.Data.DataColumn("LichenLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLichenLoad)
            Me.columnLiveMossLoad = New Global.System.Data.DataColumn("LiveMossLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveMossLoad)
            Me.columnDeadMossLoad = New Global.System.Data.DataColumn("DeadMossLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadMossLoad)
            Me.columnOneHour = New Global.System.Data.DataColumn("OneHour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOneHour)
            Me.columnTenHour = New Global.System.Data.DataColumn("TenHour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTenHour)
            Me.columnHundredHour = New Global.System.Data.DataColumn("HundredHour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHundredHour)
            Me.columnThousandHourDc1Sz1 = New Global.System.Data.DataColumn("ThousandHourDc1Sz1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz1)
            Me.columnThousandHourDc1Sz2 = New Global.System.Data.DataColumn("ThousandHourDc1Sz2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz2)
            Me.columnThousandHourDc1Sz3 = New Global.System.Data.DataColumn("ThousandHourDc1Sz3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz3)
            Me.columnThousandHourDc1Sz4 = New Global.System.Data.DataColumn("ThousandHourDc1Sz4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz4)
            Me.columnThousandHourDc1Sz5 = New Global.System.Data.DataColumn("ThousandHourDc1Sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz5)
            Me.columnThousandHourDc2Sz1 = New Global.System.Data.DataColumn("ThousandHourDc2Sz1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz1)
            Me.columnThousandHourDc2Sz2 = New Global.System.Data.DataColumn("ThousandHourDc2Sz2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz2)
            Me.columnThousandHourDc2Sz3 = New Global.System.Data.DataColumn("ThousandHourDc2Sz3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz3)
            Me.columnThousandHourDc2Sz4 = New Global.System.Data.DataColumn("ThousandHourDc2Sz4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz4)
            Me.columnThousandHourDc2Sz5 = New Global.System.Data.DataColumn("ThousandHourDc2Sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz5)
            Me.columnThousandHourDc3Sz1 = New Global.System.Data.DataColumn("ThousandHourDc3Sz1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz1)
            Me.columnThousandHourDc3Sz2 = New Global.System.Data.DataColumn("ThousandHourDc3Sz2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz2)
            Me.columnThousandHourDc3Sz3 = New Global.System.Data.DataColumn("ThousandHourDc3Sz3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz3)
            Me.columnThousandHourDc3Sz4 = New Global.System.Data.DataColumn("ThousandHourDc3Sz4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz4)
            Me.columnThousandHourDc3Sz5 = New Global.System.Data.DataColumn("ThousandHourDc3Sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz5)
            Me.columnThousandHourDc4Sz1 = New Global.System.Data.DataColumn("ThousandHourDc4Sz1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz1)
            Me.columnThousandHourDc4Sz2 = New Global.System.Data.DataColumn("ThousandHourDc4Sz2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz2)
            Me.columnThousandHourDc4Sz3 = New Global.System.Data.DataColumn("ThousandHourDc4Sz3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz3)
            Me.columnThousandHourDc4Sz4 = New Global.System.Data.DataColumn("ThousandHourDc4Sz4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz4)
            Me.columnThousandHourDc4Sz5 = New Global.System.Data.DataColumn("ThousandHourDc4Sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz5)
            Me.columnThousandHourDc5Sz1 = New Global.System.Data.DataColumn("ThousandHourDc5Sz1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz1)
            Me.columnThousandHourDc5Sz2 = New Global.System.Data.DataColumn("ThousandHourDc5Sz2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz2)
            Me.columnThousandHourDc5Sz3 = New Global.System.Data.DataColumn("ThousandHourDc5Sz3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz3)
            Me.columnThousandHourDc5Sz4 = New Global.System.Data.DataColumn("ThousandHourDc5Sz4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz4)
            Me.columnThousandHourDc5Sz5 = New Global.System.Data.DataColumn("ThousandHourDc5Sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz5)
            Me.columnGrassLoadDead = New Global.System.Data.DataColumn("GrassLoadDead", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrassLoadDead)
            Me.columnGrassLoadLive = New Global.System.Data.DataColumn("GrassLoadLive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrassLoadLive)
            Me.columnShrubLoadDead = New Global.System.Data.DataColumn("ShrubLoadDead", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShrubLoadDead)
            Me.columnShrubLoadLive = New Global.System.Data.DataColumn("ShrubLoadLive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShrubLoadLive)
            Me.columnLitterSAV = New Global.System.Data.DataColumn("LitterSAV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLitterSAV)
            Me.columnShrubLiveSAV = New Global.System.Data.DataColumn("ShrubLiveSAV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShrubLiveSAV)
            Me.columnGrassSAV = New Global.System.Data.DataColumn("GrassSAV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrassSAV)
            Me.columnWoodySAVOneHr = New Global.System.Data.DataColumn("WoodySAVOneHr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWoodySAVOneHr)
            Me.columnFuelBedDepth = New Global.System.Data.DataColumn("FuelBedDepth", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuelBedDepth)
            Me.columnShrubLiveHeatContent = New Global.System.Data.DataColumn("ShrubLiveHeatContent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShrubLiveHeatContent)
            Me.columnTotalPileArea = New Global.System.Data.DataColumn("TotalPileArea", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalPileArea)
            Me.columnTotalPileMass = New Global.System.Data.DataColumn("TotalPileMass", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalPileMass)
            Me.columnFractionGroundAreaPileCovered = New Global.System.Data.DataColumn("FractionGroundAreaPileCovered", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFractionGroundAreaPileCovered)
            Me.columnPileLoadWholePlot = New Global.System.Data.DataColumn("PileLoadWholePlot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPileLoadWholePlot)
            Me.columnCanopyBaseHeight = New Global.System.Data.DataColumn("CanopyBaseHeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanopyBaseHeight)
            Me.columnStandHeight = New Global.System.Data.DataColumn("StandHeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandHeight)
            Me.columnCanopyBulkDensity = New Global.System.Data.DataColumn("CanopyBulkDensity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanopyBulkDensity)
            Me.columnCanopyFuelLoad = New Global.System.Data.DataColumn("CanopyFuelLoad", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanopyFuelLoad)
            Me.columnCanopyCover = New Global.System.Data.DataColumn("CanopyCover", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanopyCover)
            Me.columnSurfaceFuelModel = New Global.System.Data.DataColumn("SurfaceFuelModel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSurfaceFuelModel)
            Me.columnid.AutoIncrement = true
            Me.columnid.AllowDBNull = false
            Me.columnPlotId.MaxLength = 50
            Me.columnMonStatus.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFuelCalcStrataRow() As FuelCalcStrataRow
            Return CType(Me.NewRow,FuelCalcStrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FuelCalcStrataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FuelCalcStrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FuelCalcStrataRowChanged(Me, New FuelCalcStrataRowChangeEvent(CType(e.Row,FuelCalcStrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FuelCalcStrataRowChanging(Me, New FuelCalcStrataRowChangeEvent(CType(e.Row,FuelCalcStrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FuelCalcStrataRowDeleted(Me, New FuelCalcStrataRowChangeEvent(CType(e.Row,FuelCalcStrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FuelCalcStrataRowDeleting(Me, New FuelCalcStrataRowChangeEvent(CType(e.Row,FuelCalcStrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveFuelCalcStrataRow(ByVal row As FuelCalcStrataRow)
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
            attribute2.FixedValue = "FuelCalcStrataDataTable"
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
    Partial Public Class ProjectUnitAssignment_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitAssignment_ReportRow)
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnProjectUnit As Global.System.Data.DataColumn
        
        Private columnMulti_PU As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProjectUnitAssignment_Report"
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
        Public ReadOnly Property MacroplotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroplot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ProjectUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Multi_PUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMulti_PU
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProjectUnitAssignment_ReportRow
            Get
                Return CType(Me.Rows(index),ProjectUnitAssignment_ReportRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ProjectUnitAssignment_ReportRowChanging As ProjectUnitAssignment_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ProjectUnitAssignment_ReportRowChanged As ProjectUnitAssignment_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ProjectUnitAssignment_ReportRowDeleting As ProjectUnitAssignment_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ProjectUnitAssignment_ReportRowDeleted As ProjectUnitAssignment_ReportRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
