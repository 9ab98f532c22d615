Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumFL_TempDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumFL_TempRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function AddDataSumFL_TempRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal PlotCountFine As Integer,  _
                    ByVal PlotCountCoarse As Integer,  _
                    ByVal PlotCountDuffLitt As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As Global.System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal OneHr As Double,  _
                    ByVal TenHr As Double,  _
                    ByVal HunHr As Double,  _
                    ByVal FineWood As Double,  _
                    ByVal ThSound As Double,  _
                    ByVal ThRotten As Double,  _
                    ByVal ThousandHourDc1Sz1 As Double,  _
                    ByVal ThousandHourDc1Sz2 As Double,  _
                    ByVal ThousandHourDc1Sz3 As Double,  _
                    ByVal ThousandHourDc1Sz4 As Double,  _
                    ByVal ThousandHourDc1Sz5 As Double,  _
                    ByVal ThousandHourDc2Sz1 As Double,  _
                    ByVal ThousandHourDc2Sz2 As Double,  _
                    ByVal ThousandHourDc2Sz3 As Double,  _
                    ByVal ThousandHourDc2Sz4 As Double,  _
                    ByVal ThousandHourDc2Sz5 As Double,  _
                    ByVal ThousandHourDc3Sz1 As Double,  _
                    ByVal ThousandHourDc3Sz2 As Double,  _
                    ByVal ThousandHourDc3Sz3 As Double,  _
                    ByVal ThousandHourDc3Sz4 As Double,  _
                    ByVal ThousandHourDc3Sz5 As Double,  _
                    ByVal ThousandHourDc4Sz1 As Double,  _
                    ByVal ThousandHourDc4Sz2 As Double,  _
                    ByVal ThousandHourDc4Sz3 As Double,  _
                    ByVal ThousandHourDc4Sz4 As Double,  _
                    ByVal ThousandHourDc4Sz5 As Double,  _
                    ByVal ThousandHourDc5Sz1 As Double,  _
                    ByVal ThousandHourDc5Sz2 As Double,  _
                    ByVal ThousandHourDc5Sz3 As Double,  _
                    ByVal ThousandHourDc5Sz4 As Double,  _
                    ByVal ThousandHourDc5Sz5 As Double,  _
                    ByVal Th_3_6_Snd As Double,  _
                    ByVal Th_6_12_Snd As Double,  _
                    ByVal Th_12_20_Snd As Double,  _
                    ByVal Th_20_35_Snd As Double,  _
                    ByVal Th_35_50_Snd As Double,  _
                    ByVal Th_GT_50_Snd As Double,  _
                    ByVal Th_3_6_Rot As Double,  _
                    ByVal Th_6_12_Rot As Double,  _
                    ByVal Th_12_20_Rot As Double,  _
                    ByVal Th_20_35_Rot As Double,  _
                    ByVal Th_35_50_Rot As Double,  _
                    ByVal Th_GT_50_Rot As Double,  _
                    ByVal TotalWood As Double,  _
                    ByVal Duff As Double,  _
                    ByVal Litter As Double,  _
                    ByVal TotalAll As Double,  _
                    ByVal DuffDep As Double,  _
                    ByVal LittDep As Double,  _
                    ByVal TotDep As Double,  _
                    ByVal FuelBedDep As Double) As DataSumFL_TempRow
            Dim rowDataSumFL_TempRow As DataSumFL_TempRow = CType(Me.NewRow,DataSumFL_TempRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, PlotCountFine, PlotCountCoarse, PlotCountDuffLitt, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, OneHr, TenHr, HunHr, FineWood, ThSound, ThRotten, ThousandHourDc1Sz1, ThousandHourDc1Sz2, ThousandHourDc1Sz3, ThousandHourDc1Sz4, ThousandHourDc1Sz5, ThousandHourDc2Sz1, ThousandHourDc2Sz2, ThousandHourDc2Sz3, ThousandHourDc2Sz4, ThousandHourDc2Sz5, ThousandHourDc3Sz1, ThousandHourDc3Sz2, ThousandHourDc3Sz3, ThousandHourDc3Sz4, ThousandHourDc3Sz5, ThousandHourDc4Sz1, ThousandHourDc4Sz2, ThousandHourDc4Sz3, ThousandHourDc4Sz4, ThousandHourDc4Sz5, ThousandHourDc5Sz1, ThousandHourDc5Sz2, ThousandHourDc5Sz3, ThousandHourDc5Sz4, ThousandHourDc5Sz5, Th_3_6_Snd, Th_6_12_Snd, Th_12_20_Snd, Th_20_35_Snd, Th_35_50_Snd, Th_GT_50_Snd, Th_3_6_Rot, Th_6_12_Rot, Th_12_20_Rot, Th_20_35_Rot, Th_35_50_Rot, Th_GT_50_Rot, TotalWood, Duff, Litter, TotalAll, DuffDep, LittDep, TotDep, FuelBedDep}
            rowDataSumFL_TempRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataSumFL_TempRow)
            Return rowDataSumFL_TempRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataSumFL_TempDataTable = CType(MyBase.Clone,DataSumFL_TempDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataSumFL_TempDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStrata = MyBase.Columns("Strata")
            Me.columnPlotCount = MyBase.Columns("PlotCount")
            Me.columnPlotCountFine = MyBase.Columns("PlotCountFine")
            Me.columnPlotCountCoarse = MyBase.Columns("PlotCountCoarse")
            Me.columnPlotCountDuffLitt = MyBase.Columns("PlotCountDuffLitt")
            Me.columnRegUnit = MyBase.Columns("RegUnit")
            Me.columnProjUnit = MyBase.Columns("ProjUnit")
            Me.columnMacroplot_GUID = MyBase.Columns("Macroplot_GUID")
            Me.columnMacroplot = MyBase.Columns("Macroplot")
            Me.columnMonStatusOrd = MyBase.Columns("MonStatusOrd")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnOneHr = MyBase.Columns("OneHr")
            Me.columnTenHr = MyBase.Columns("TenHr")
            Me.columnHunHr = MyBase.Columns("HunHr")
            Me.columnFineWood = MyBase.Columns("FineWood")
            Me.columnThSound = MyBase.Columns("ThSound")
            Me.columnThRotten = MyBase.Columns("ThRotten")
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
            Me.columnTh_3_6_Snd = MyBase.Columns("Th_3_6_Snd")
            Me.columnTh_6_12_Snd = MyBase.Columns("Th_6_12_Snd")
            Me.columnTh_12_20_Snd = MyBase.Columns("Th_12_20_Snd")
            Me.columnTh_20_35_Snd = MyBase.Columns("Th_20_35_Snd")
            Me.columnTh_35_50_Snd = MyBase.Columns("Th_35_50_Snd")
            Me.columnTh_GT_50_Snd = MyBase.Columns("Th_GT_50_Snd")
            Me.columnTh_3_6_Rot = MyBase.Columns("Th_3_6_Rot")
            Me.columnTh_6_12_Rot = MyBase.Columns("Th_6_12_Rot")
            Me.columnTh_12_20_Rot = MyBase.Columns("Th_12_20_Rot")
            Me.columnTh_20_35_Rot = MyBase.Columns("Th_20_35_Rot")
            Me.columnTh_35_50_Rot = MyBase.Columns("Th_35_50_Rot")
            Me.columnTh_GT_50_Rot = MyBase.Columns("Th_GT_50_Rot")
            Me.columnTotalWood = MyBase.Columns("TotalWood")
            Me.columnDuff = MyBase.Columns("Duff")
            Me.columnLitter = MyBase.Columns("Litter")
            Me.columnTotalAll = MyBase.Columns("TotalAll")
            Me.columnDuffDep = MyBase.Columns("DuffDep")
            Me.columnLittDep = MyBase.Columns("LittDep")
            Me.columnTotDep = MyBase.Columns("TotDep")
            Me.columnFuelBedDep = MyBase.Columns("FuelBedDep")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStrata = New Global.System.Data.DataColumn("Strata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrata)
            Me.columnPlotCount = New Global.System.Data.DataColumn("PlotCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCount)
            Me.columnPlotCountFine = New Global.System.Data.DataColumn("PlotCountFine", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountFine)
            Me.columnPlotCountCoarse = New Global.System.Data.DataColumn("PlotCountCoarse", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountCoarse)
            Me.columnPlotCountDuffLitt = New Global.System.Data.DataColumn("PlotCountDuffLitt", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountDuffLitt)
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
            Me.columnOneHr = New Global.System.Data.DataColumn("OneHr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOneHr)
            Me.columnTenHr = New Global.System.Data.DataColumn("TenHr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTenHr)
            Me.columnHunHr = New Global.System.Data.DataColumn("HunHr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHunHr)
            Me.columnFineWood = New Global.System.Data.DataColumn("FineWood", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFineWood)
            Me.columnThSound = New Global.System.Data.DataColumn("ThSound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThSound)
            Me.columnThRotten = New Global.System.Data.DataColumn("ThRotten", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThRotten)
            Me.columnThousandHourDc1Sz1 = New Global.System.Data.DataColumn("ThousandHourDc1Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz1)
            Me.columnThousandHourDc1Sz2 = New Global.System.Data.DataColumn("ThousandHourDc1Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz2)
            Me.columnThousandHourDc1Sz3 = New Global.System.Data.DataColumn("ThousandHourDc1Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz3)
            Me.columnThousandHourDc1Sz4 = New Global.System.Data.DataColumn("ThousandHourDc1Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz4)
            Me.columnThousandHourDc1Sz5 = New Global.System.Data.DataColumn("ThousandHourDc1Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc1Sz5)
            Me.columnThousandHourDc2Sz1 = New Global.System.Data.DataColumn("ThousandHourDc2Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz1)
            Me.columnThousandHourDc2Sz2 = New Global.System.Data.DataColumn("ThousandHourDc2Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz2)
            Me.columnThousandHourDc2Sz3 = New Global.System.Data.DataColumn("ThousandHourDc2Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz3)
            Me.columnThousandHourDc2Sz4 = New Global.System.Data.DataColumn("ThousandHourDc2Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz4)
            Me.columnThousandHourDc2Sz5 = New Global.System.Data.DataColumn("ThousandHourDc2Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc2Sz5)
            Me.columnThousandHourDc3Sz1 = New Global.System.Data.DataColumn("ThousandHourDc3Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz1)
            Me.columnThousandHourDc3Sz2 = New Global.System.Data.DataColumn("ThousandHourDc3Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz2)
            Me.columnThousandHourDc3Sz3 = New Global.System.Data.DataColumn("ThousandHourDc3Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz3)
            Me.columnThousandHourDc3Sz4 = New Global.System.Data.DataColumn("ThousandHourDc3Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz4)
            Me.columnThousandHourDc3Sz5 = New Global.System.Data.DataColumn("ThousandHourDc3Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc3Sz5)
            Me.columnThousandHourDc4Sz1 = New Global.System.Data.DataColumn("ThousandHourDc4Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz1)
            Me.columnThousandHourDc4Sz2 = New Global.System.Data.DataColumn("ThousandHourDc4Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz2)
            Me.columnThousandHourDc4Sz3 = New Global.System.Data.DataColumn("ThousandHourDc4Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz3)
            Me.columnThousandHourDc4Sz4 = New Global.System.Data.DataColumn("ThousandHourDc4Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz4)
            Me.columnThousandHourDc4Sz5 = New Global.System.Data.DataColumn("ThousandHourDc4Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc4Sz5)
            Me.columnThousandHourDc5Sz1 = New Global.System.Data.DataColumn("ThousandHourDc5Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz1)
            Me.columnThousandHourDc5Sz2 = New Global.System.Data.DataColumn("ThousandHourDc5Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz2)
            Me.columnThousandHourDc5Sz3 = New Global.System.Data.DataColumn("ThousandHourDc5Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz3)
            Me.columnThousandHourDc5Sz4 = New Global.System.Data.DataColumn("ThousandHourDc5Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz4)
            Me.columnThousandHourDc5Sz5 = New Global.System.Data.DataColumn("ThousandHourDc5Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThousandHourDc5Sz5)
            Me.columnTh_3_6_Snd = New Global.System.Data.DataColumn("Th_3_6_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_3_6_Snd)
            Me.columnTh_6_12_Snd = New Global.System.Data.DataColumn("Th_6_12_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_6_12_Snd)
            Me.columnTh_12_20_Snd = New Global.System.Data.DataColumn("Th_12_20_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_12_20_Snd)
            Me.columnTh_20_35_Snd = New Global.System.Data.DataColumn("Th_20_35_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_20_35_Snd)
            Me.columnTh_35_50_Snd = New Global.System.Data.DataColumn("Th_35_50_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_35_50_Snd)
            Me.columnTh_GT_50_Snd = New Global.System.Data.DataColumn("Th_GT_50_Snd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_GT_50_Snd)
            Me.columnTh_3_6_Rot = New Global.System.Data.DataColumn("Th_3_6_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_3_6_Rot)
            Me.columnTh_6_12_Rot = New Global.System.Data.DataColumn("Th_6_12_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_6_12_Rot)
            Me.columnTh_12_20_Rot = New Global.System.Data.DataColumn("Th_12_20_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_12_20_Rot)
            Me.columnTh_20_35_Rot = New Global.System.Data.DataColumn("Th_20_35_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_20_35_Rot)
            Me.columnTh_35_50_Rot = New Global.System.Data.DataColumn("Th_35_50_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_35_50_Rot)
            Me.columnTh_GT_50_Rot = New Global.System.Data.DataColumn("Th_GT_50_Rot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTh_GT_50_Rot)
            Me.columnTotalWood = New Global.System.Data.DataColumn("TotalWood", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalWood)
            Me.columnDuff = New Global.System.Data.DataColumn("Duff", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuff)
            Me.columnLitter = New Global.System.Data.DataColumn("Litter", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLitter)
            Me.columnTotalAll = New Global.System.Data.DataColumn("TotalAll", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAll)
            Me.columnDuffDep = New Global.System.Data.DataColumn("DuffDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffDep)
            Me.columnLittDep = New Global.System.Data.DataColumn("LittDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLittDep)
            Me.columnTotDep = New Global.System.Data.DataColumn("TotDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotDep)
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
        Public Function NewDataSumFL_TempRow() As DataSumFL_TempRow
            Return CType(Me.NewRow,DataSumFL_TempRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSumFL_TempRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSumFL_TempRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataSumFL_TempRowChanged(Me, New DataSumFL_TempRowChangeEvent(CType(e.Row,DataSumFL_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataSumFL_TempRowChanging(Me, New DataSumFL_TempRowChangeEvent(CType(e.Row,DataSumFL_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataSumFL_TempRowDeleted(Me, New DataSumFL_TempRowChangeEvent(CType(e.Row,DataSumFL_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataSumFL_TempRowDeleting(Me, New DataSumFL_TempRowChangeEvent(CType(e.Row,DataSumFL_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSumFL_TempRow(ByVal row As DataSumFL_TempRow)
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
            attribute2.FixedValue = "DataSumFL_TempDataTable"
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
    
End Class
End Namespace
