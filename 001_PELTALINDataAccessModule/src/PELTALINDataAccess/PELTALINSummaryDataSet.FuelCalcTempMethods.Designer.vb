Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcTempDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelCalcTempRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcTempRowChanging As FuelCalcTempRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcTempRowChanged As FuelCalcTempRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcTempRowDeleting As FuelCalcTempRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcTempRowDeleted As FuelCalcTempRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddFuelCalcTempRow(ByVal row As FuelCalcTempRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddFuelCalcTempRow( _
                    ByVal Strata As String,  _
                    ByVal PlotId As String,  _
                    ByVal MonStatus As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal UpperDuffLoad As Double,  _
                    ByVal LowerDuffLoad As Double,  _
                    ByVal DuffLoad As Decimal,  _
                    ByVal DuffDepth As Double,  _
                    ByVal LitterLoad As Decimal,  _
                    ByVal LichenLoad As Decimal,  _
                    ByVal LiveMossLoad As Decimal,  _
                    ByVal DeadMossLoad As Decimal,  _
                    ByVal OneHour As Decimal,  _
                    ByVal TenHour As Decimal,  _
                    ByVal HundredHour As Decimal,  _
                    ByVal ThousandHourDc1Sz1 As Decimal,  _
                    ByVal ThousandHourDc1Sz2 As Decimal,  _
                    ByVal ThousandHourDc1Sz3 As Decimal,  _
                    ByVal ThousandHourDc1Sz4 As Decimal,  _
                    ByVal ThousandHourDc1Sz5 As Decimal,  _
                    ByVal ThousandHourDc2Sz1 As Decimal,  _
                    ByVal ThousandHourDc2Sz2 As Decimal,  _
                    ByVal ThousandHourDc2Sz3 As Decimal,  _
                    ByVal ThousandHourDc2Sz4 As Decimal,  _
                    ByVal ThousandHourDc2Sz5 As Decimal,  _
                    ByVal ThousandHourDc3Sz1 As Decimal,  _
                    ByVal ThousandHourDc3Sz2 As Decimal,  _
                    ByVal ThousandHourDc3Sz3 As Decimal,  _
                    ByVal ThousandHourDc3Sz4 As Decimal,  _
                    ByVal ThousandHourDc3Sz5 As Decimal,  _
                    ByVal ThousandHourDc4Sz1 As Decimal,  _
                    ByVal ThousandHourDc4Sz2 As Decimal,  _
                    ByVal ThousandHourDc4Sz3 As Decimal,  _
                    ByVal ThousandHourDc4Sz4 As Decimal,  _
                    ByVal ThousandHourDc4Sz5 As Decimal,  _
                    ByVal ThousandHourDc5Sz1 As Decimal,  _
                    ByVal ThousandHourDc5Sz2 As Decimal,  _
                    ByVal ThousandHourDc5Sz3 As Decimal,  _
                    ByVal ThousandHourDc5Sz4 As Decimal,  _
                    ByVal ThousandHourDc5sz5 As Decimal,  _
                    ByVal GrassLoadDead As Decimal,  _
                    ByVal GrassLoadLive As Decimal,  _
                    ByVal ShrubLoadDead As Decimal,  _
                    ByVal ShrubLoadLive As Decimal,  _
                    ByVal LitterSAV As Decimal,  _
                    ByVal ShrubLiveSAV As Decimal,  _
                    ByVal GrassSAV As Decimal,  _
                    ByVal WoodySAVOneHr As Decimal,  _
                    ByVal FuelBedDepth As Decimal,  _
                    ByVal ShrubLiveHeatContent As Decimal,  _
                    ByVal TotalPileArea As Decimal,  _
                    ByVal TotalPileMass As Decimal,  _
                    ByVal FractionGroundAreaPileCovered As Decimal,  _
                    ByVal PileLoadWholePlot As Decimal,  _
                    ByVal CanopyBaseHeight As Decimal,  _
                    ByVal StandHeight As Decimal,  _
                    ByVal CanopyBulkDensity As Decimal,  _
                    ByVal CanopyFuelLoad As Decimal,  _
                    ByVal CanopyCover As Decimal,  _
                    ByVal SurfaceFuelModel As String) As FuelCalcTempRow
            Dim rowFuelCalcTempRow As FuelCalcTempRow = CType(Me.NewRow,FuelCalcTempRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotId, MonStatus, MonStatusOrd, UpperDuffLoad, LowerDuffLoad, DuffLoad, DuffDepth, LitterLoad, LichenLoad, LiveMossLoad, DeadMossLoad, OneHour, TenHour, HundredHour, ThousandHourDc1Sz1, ThousandHourDc1Sz2, ThousandHourDc1Sz3, ThousandHourDc1Sz4, ThousandHourDc1Sz5, ThousandHourDc2Sz1, ThousandHourDc2Sz2, ThousandHourDc2Sz3, ThousandHourDc2Sz4, ThousandHourDc2Sz5, ThousandHourDc3Sz1, ThousandHourDc3Sz2, ThousandHourDc3Sz3, ThousandHourDc3Sz4, ThousandHourDc3Sz5, ThousandHourDc4Sz1, ThousandHourDc4Sz2, ThousandHourDc4Sz3, ThousandHourDc4Sz4, ThousandHourDc4Sz5, ThousandHourDc5Sz1, ThousandHourDc5Sz2, ThousandHourDc5Sz3, ThousandHourDc5Sz4, ThousandHourDc5sz5, GrassLoadDead, GrassLoadLive, ShrubLoadDead, ShrubLoadLive, LitterSAV, ShrubLiveSAV, GrassSAV, WoodySAVOneHr, FuelBedDepth, ShrubLiveHeatContent, TotalPileArea, TotalPileMass, FractionGroundAreaPileCovered, PileLoadWholePlot, CanopyBaseHeight, StandHeight, CanopyBulkDensity, CanopyFuelLoad, CanopyCover, SurfaceFuelModel}
            rowFuelCalcTempRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFuelCalcTempRow)
            Return rowFuelCalcTempRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FuelCalcTempDataTable = CType(MyBase.Clone,FuelCalcTempDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FuelCalcTempDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStrata = MyBase.Columns("Strata")
            Me.columnPlotId = MyBase.Columns("PlotId")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnMonStatusOrd = MyBase.Columns("MonStatusOrd")
            Me.columnUpperDuffLoad = MyBase.Columns("UpperDuffLoad")
            Me.columnLowerDuffLoad = MyBase.Columns("LowerDuffLoad")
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
            Me.columnThousandHourDc5sz5 = MyBase.Columns("ThousandHourDc5sz5")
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
            Me.columnStrata = New Global.System.Data.DataColumn("Strata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrata)
            Me.columnPlotId = New Global.System.Data.DataColumn("PlotId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotId)
            Me.columnMonStatus = New Global.System.Data.DataColumn("MonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatus)
            Me.columnMonStatusOrd = New Global.System.Data.DataColumn("MonStatusOrd", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatusOrd)
            Me.columnUpperDuffLoad = New Global.System.Data.DataColumn("UpperDuffLoad", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUpperDuffLoad)
            Me.columnLowerDuffLoad = New Global.System.Data.DataColumn("LowerDuffLoad", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowerDuffLoad)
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
            Me.columnThousandHourDc5sz5 = New Global.System.Data.DataColumn("ThousandHourDc5sz5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5sz5)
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
            Me.columnStrata.MaxLength = 50
            Me.columnPlotId.MaxLength = 50
            Me.columnMonStatus.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFuelCalcTempRow() As FuelCalcTempRow
            Return CType(Me.NewRow,FuelCalcTempRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FuelCalcTempRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FuelCalcTempRow)
        End Function
        
    End Class
    
End Class
End Namespace
