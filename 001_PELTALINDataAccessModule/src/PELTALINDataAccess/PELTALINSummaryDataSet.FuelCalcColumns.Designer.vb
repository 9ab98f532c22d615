Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelCalcRow)
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnPlotFK As Global.System.Data.DataColumn
        
        Private columnStrata As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property CanopyFuelLoadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCanopyFuelLoad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CanopyCoverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCanopyCover
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SurfaceFuelModelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSurfaceFuelModel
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FuelCalcRow
            Get
                Return CType(Me.Rows(index),FuelCalcRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcRowChanging As FuelCalcRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcRowChanged As FuelCalcRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcRowDeleting As FuelCalcRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FuelCalcRowDeleted As FuelCalcRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddFuelCalcRow(ByVal row As FuelCalcRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddFuelCalcRow( _
                    ByVal PlotFK As Long,  _
                    ByVal Strata As String,  _
                    ByVal PlotId As String,  _
                    ByVal MonStatus As String,  _
                    ByVal MonStatusOrd As Integer,  _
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
                    ByVal ThousandHourDc5Sz5 As Decimal,  _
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
                    ByVal SurfaceFuelModel As String) As FuelCalcRow
            Dim rowFuelCalcRow As FuelCalcRow = CType(Me.NewRow,FuelCalcRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, PlotFK, Strata, PlotId, MonStatus, MonStatusOrd, DuffLoad, DuffDepth, LitterLoad, LichenLoad, LiveMossLoad, DeadMossLoad, OneHour, TenHour, HundredHour, ThousandHourDc1Sz1, ThousandHourDc1Sz2, ThousandHourDc1Sz3, ThousandHourDc1Sz4, ThousandHourDc1Sz5, ThousandHourDc2Sz1, ThousandHourDc2Sz2, ThousandHourDc2Sz3, ThousandHourDc2Sz4, ThousandHourDc2Sz5, ThousandHourDc3Sz1, ThousandHourDc3Sz2, ThousandHourDc3Sz3, ThousandHourDc3Sz4, ThousandHourDc3Sz5, ThousandHourDc4Sz1, ThousandHourDc4Sz2, ThousandHourDc4Sz3, ThousandHourDc4Sz4, ThousandHourDc4Sz5, ThousandHourDc5Sz1, ThousandHourDc5Sz2, ThousandHourDc5Sz3, ThousandHourDc5Sz4, ThousandHourDc5Sz5, GrassLoadDead, GrassLoadLive, ShrubLoadDead, ShrubLoadLive, LitterSAV, ShrubLiveSAV, GrassSAV, WoodySAVOneHr, FuelBedDepth, ShrubLiveHeatContent, TotalPileArea, TotalPileMass, FractionGroundAreaPileCovered, PileLoadWholePlot, CanopyBaseHeight, StandHeight, CanopyBulkDensity, CanopyFuelLoad, CanopyCover, SurfaceFuelModel}
            rowFuelCalcRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFuelCalcRow)
            Return rowFuelCalcRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FuelCalcDataTable = CType(MyBase.Clone,FuelCalcDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FuelCalcDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnPlotFK = MyBase.Columns("PlotFK")
            Me.columnStrata = MyBase.Columns("Strata")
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
        
    End Class
    
End Class
End Namespace
