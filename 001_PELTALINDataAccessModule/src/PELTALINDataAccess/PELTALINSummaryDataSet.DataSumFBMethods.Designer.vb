Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_FBDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_FBRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddDataSum_FBRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal FireID As String,  _
                    ByVal FDate As Date,  _
                    ByVal FTime As String,  _
                    ByVal FName As String,  _
                    ByVal RefId As String,  _
                    ByVal LocDesc As String,  _
                    ByVal Lat As Double,  _
                    ByVal _Long As Double,  _
                    ByVal UTMNorth As Double,  _
                    ByVal UTMEast As Double,  _
                    ByVal Datum As String,  _
                    ByVal UTMZone As String,  _
                    ByVal GPSErr As Double,  _
                    ByVal GPSErrUnits As String,  _
                    ByVal FBFM As Integer,  _
                    ByVal FBFMCode As String,  _
                    ByVal PrimFireCarr As String,  _
                    ByVal FuelCont As String,  _
                    ByVal Slope As Double,  _
                    ByVal Aspect As Double,  _
                    ByVal Elev As Double,  _
                    ByVal CanCov As Double,  _
                    ByVal DaysRain As Integer,  _
                    ByVal POI As Integer,  _
                    ByVal DryBulb As Double,  _
                    ByVal WetBulb As Double,  _
                    ByVal DewPoint As Double,  _
                    ByVal RH As Double,  _
                    ByVal WindDir As Double,  _
                    ByVal WindSp As Double,  _
                    ByVal GustSp As Double,  _
                    ByVal StabIdx As String,  _
                    ByVal Cloud As Double,  _
                    ByVal FFShad As String,  _
                    ByVal W1Hr As Double,  _
                    ByVal W10Hr As Double,  _
                    ByVal W100Hr As Double,  _
                    ByVal W1000HrSnd As Double,  _
                    ByVal W1000HrRot As Double,  _
                    ByVal Litter As Double,  _
                    ByVal Duff As Double,  _
                    ByVal Soil As Double,  _
                    ByVal Moss As Double,  _
                    ByVal MixedHerb As Double,  _
                    ByVal LiveHerb As Double,  _
                    ByVal DeadHerb As Double,  _
                    ByVal PctDdHerbCov As Double,  _
                    ByVal MixedShrub As Double,  _
                    ByVal LiveShrub As Double,  _
                    ByVal DeadShrub As Double,  _
                    ByVal MixedCrown As Double,  _
                    ByVal LiveCrown As Double,  _
                    ByVal DeadCrown As Double,  _
                    ByVal FireType As String,  _
                    ByVal FireAct As String,  _
                    ByVal SRate As Double,  _
                    ByVal FireSprAz As Double,  _
                    ByVal FLength As Double,  _
                    ByVal FlameHt As Double,  _
                    ByVal FDepth As Double,  _
                    ByVal Spot As String,  _
                    ByVal SpotMin As Double,  _
                    ByVal SpotMax As Double,  _
                    ByVal Plume As String,  _
                    ByVal PlumeAz As Double,  _
                    ByVal PlumeHt As Double,  _
                    ByVal Comment As String,  _
                    ByVal UV1 As String,  _
                    ByVal UV2 As String,  _
                    ByVal UV3 As String) As DataSum_FBRow
            Dim rowDataSum_FBRow As DataSum_FBRow = CType(Me.NewRow,DataSum_FBRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, FireID, FDate, FTime, FName, RefId, LocDesc, Lat, _Long, UTMNorth, UTMEast, Datum, UTMZone, GPSErr, GPSErrUnits, FBFM, FBFMCode, PrimFireCarr, FuelCont, Slope, Aspect, Elev, CanCov, DaysRain, POI, DryBulb, WetBulb, DewPoint, RH, WindDir, WindSp, GustSp, StabIdx, Cloud, FFShad, W1Hr, W10Hr, W100Hr, W1000HrSnd, W1000HrRot, Litter, Duff, Soil, Moss, MixedHerb, LiveHerb, DeadHerb, PctDdHerbCov, MixedShrub, LiveShrub, DeadShrub, MixedCrown, LiveCrown, DeadCrown, FireType, FireAct, SRate, FireSprAz, FLength, FlameHt, FDepth, Spot, SpotMin, SpotMax, Plume, PlumeAz, PlumeHt, Comment, UV1, UV2, UV3}
            rowDataSum_FBRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataSum_FBRow)
            Return rowDataSum_FBRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataSum_FBDataTable = CType(MyBase.Clone,DataSum_FBDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataSum_FBDataTable()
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
            Me.columnFireID = MyBase.Columns("FireID")
            Me.columnFDate = MyBase.Columns("FDate")
            Me.columnFTime = MyBase.Columns("FTime")
            Me.columnFName = MyBase.Columns("FName")
            Me.columnRefId = MyBase.Columns("RefId")
            Me.columnLocDesc = MyBase.Columns("LocDesc")
            Me.columnLat = MyBase.Columns("Lat")
            Me.columnLong = MyBase.Columns("Long")
            Me.columnUTMNorth = MyBase.Columns("UTMNorth")
            Me.columnUTMEast = MyBase.Columns("UTMEast")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnUTMZone = MyBase.Columns("UTMZone")
            Me.columnGPSErr = MyBase.Columns("GPSErr")
            Me.columnGPSErrUnits = MyBase.Columns("GPSErrUnits")
            Me.columnFBFM = MyBase.Columns("FBFM")
            Me.columnFBFMCode = MyBase.Columns("FBFMCode")
            Me.columnPrimFireCarr = MyBase.Columns("PrimFireCarr")
            Me.columnFuelCont = MyBase.Columns("FuelCont")
            Me.columnSlope = MyBase.Columns("Slope")
            Me.columnAspect = MyBase.Columns("Aspect")
            Me.columnElev = MyBase.Columns("Elev")
            Me.columnCanCov = MyBase.Columns("CanCov")
            Me.columnDaysRain = MyBase.Columns("DaysRain")
            Me.columnPOI = MyBase.Columns("POI")
            Me.columnDryBulb = MyBase.Columns("DryBulb")
            Me.columnWetBulb = MyBase.Columns("WetBulb")
            Me.columnDewPoint = MyBase.Columns("DewPoint")
            Me.columnRH = MyBase.Columns("RH")
            Me.columnWindDir = MyBase.Columns("WindDir")
            Me.columnWindSp = MyBase.Columns("WindSp")
            Me.columnGustSp = MyBase.Columns("GustSp")
            Me.columnStabIdx = MyBase.Columns("StabIdx")
            Me.columnCloud = MyBase.Columns("Cloud")
            Me.columnFFShad = MyBase.Columns("FFShad")
            Me.columnW1Hr = MyBase.Columns("W1Hr")
            Me.columnW10Hr = MyBase.Columns("W10Hr")
            Me.columnW100Hr = MyBase.Columns("W100Hr")
            Me.columnW1000HrSnd = MyBase.Columns("W1000HrSnd")
            Me.columnW1000HrRot = MyBase.Columns("W1000HrRot")
            Me.columnLitter = MyBase.Columns("Litter")
            Me.columnDuff = MyBase.Columns("Duff")
            Me.columnSoil = MyBase.Columns("Soil")
            Me.columnMoss = MyBase.Columns("Moss")
            Me.columnMixedHerb = MyBase.Columns("MixedHerb")
            Me.columnLiveHerb = MyBase.Columns("LiveHerb")
            Me.columnDeadHerb = MyBase.Columns("DeadHerb")
            Me.columnPctDdHerbCov = MyBase.Columns("PctDdHerbCov")
            Me.columnMixedShrub = MyBase.Columns("MixedShrub")
            Me.columnLiveShrub = MyBase.Columns("LiveShrub")
            Me.columnDeadShrub = MyBase.Columns("DeadShrub")
            Me.columnMixedCrown = MyBase.Columns("MixedCrown")
            Me.columnLiveCrown = MyBase.Columns("LiveCrown")
            Me.columnDeadCrown = MyBase.Columns("DeadCrown")
            Me.columnFireType = MyBase.Columns("FireType")
            Me.columnFireAct = MyBase.Columns("FireAct")
            Me.columnSRate = MyBase.Columns("SRate")
            Me.columnFireSprAz = MyBase.Columns("FireSprAz")
            Me.columnFLength = MyBase.Columns("FLength")
            Me.columnFlameHt = MyBase.Columns("FlameHt")
            Me.columnFDepth = MyBase.Columns("FDepth")
            Me.columnSpot = MyBase.Columns("Spot")
            Me.columnSpotMin = MyBase.Columns("SpotMin")
            Me.columnSpotMax = MyBase.Columns("SpotMax")
            Me.columnPlume = MyBase.Columns("Plume")
            Me.columnPlumeAz = MyBase.Columns("PlumeAz")
            Me.columnPlumeHt = MyBase.Columns("PlumeHt")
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
            Me.columnFireID = New Global.System.Data.DataColumn("FireID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFireID)
            Me.columnFDate = New Global.System.Data.DataColumn("FDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFDate)
            Me.columnFTime = New Global.System.Data.DataColumn("FTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFTime)
            Me.columnFName = New Global.System.Data.DataColumn("FName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFName)
            Me.columnRefId = New Global.System.Data.DataColumn("RefId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefId)
            Me.columnLocDesc = New Global.System.Data.DataColumn("LocDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocDesc)
            Me.columnLat = New Global.System.Data.DataColumn("Lat", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLat)
            Me.columnLong = New Global.System.Data.DataColumn("Long", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.columnLong.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "LongColumn")
            Me.columnLong.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnLong")
            Me.columnLong.ExtendedProperties.Add("Generator_UserColumnName", "Long")
            MyBase.Columns.Add(Me.columnLong)
            Me.columnUTMNorth = New Global.System.Data.DataColumn("UTMNorth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTMNorth)
            Me.columnUTMEast = New Global.System.Data.DataColumn("UTMEast", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTMEast)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnUTMZone = New Global.System.Data.DataColumn("UTMZone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTMZone)
            Me.columnGPSErr = New Global.System.Data.DataColumn("GPSErr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGPSErr)
            Me.columnGPSErrUnits = New Global.System.Data.DataColumn("GPSErrUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGPSErrUnits)
            Me.columnFBFM = New Global.System.Data.DataColumn("FBFM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFBFM)
            Me.columnFBFMCode = New Global.System.Data.DataColumn("FBFMCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFBFMCode)
            Me.columnPrimFireCarr = New Global.System.Data.DataColumn("PrimFireCarr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimFireCarr)
            Me.columnFuelCont = New Global.System.Data.DataColumn("FuelCont", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuelCont)
            Me.columnSlope = New Global.System.Data.DataColumn("Slope", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlope)
            Me.columnAspect = New Global.System.Data.DataColumn("Aspect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAspect)
            Me.columnElev = New Global.System.Data.DataColumn("Elev", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElev)
            Me.columnCanCov = New Global.System.Data.DataColumn("CanCov", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanCov)
            Me.columnDaysRain = New Global.System.Data.DataColumn("DaysRain", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDaysRain)
            Me.columnPOI = New Global.System.Data.DataColumn("POI", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOI)
            Me.columnDryBulb = New Global.System.Data.DataColumn("DryBulb", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDryBulb)
            Me.columnWetBulb = New Global.System.Data.DataColumn("WetBulb", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWetBulb)
            Me.columnDewPoint = New Global.System.Data.DataColumn("DewPoint", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDewPoint)
            Me.columnRH = New Global.System.Data.DataColumn("RH", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRH)
            Me.columnWindDir = New Global.System.Data.DataColumn("WindDir", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWindDir)
            Me.columnWindSp = New Global.System.Data.DataColumn("WindSp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWindSp)
            Me.columnGustSp = New Global.System.Data.DataColumn("GustSp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGustSp)
            Me.columnStabIdx = New Global.System.Data.DataColumn("StabIdx", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStabIdx)
            Me.columnCloud = New Global.System.Data.DataColumn("Cloud", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCloud)
            Me.columnFFShad = New Global.System.Data.DataColumn("FFShad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFFShad)
            Me.columnW1Hr = New Global.System.Data.DataColumn("W1Hr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW1Hr)
            Me.columnW10Hr = New Global.System.Data.DataColumn("W10Hr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW10Hr)
            Me.columnW100Hr = New Global.System.Data.DataColumn("W100Hr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW100Hr)
            Me.columnW1000HrSnd = New Global.System.Data.DataColumn("W1000HrSnd", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW1000HrSnd)
            Me.columnW1000HrRot = New Global.System.Data.DataColumn("W1000HrRot", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW1000HrRot)
            Me.columnLitter = New Global.System.Data.DataColumn("Litter", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLitter)
            Me.columnDuff = New Global.System.Data.DataColumn("Duff", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuff)
            Me.columnSoil = New Global.System.Data.DataColumn("Soil", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSoil)
            Me.columnMoss = New Global.System.Data.DataColumn("Moss", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMoss)
            Me.columnMixedHerb = New Global.System.Data.DataColumn("MixedHerb", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixedHerb)
            Me.columnLiveHerb = New Global.System.Data.DataColumn("LiveHerb", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveHerb)
            Me.columnDeadHerb = New Global.System.Data.DataColumn("DeadHerb", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadHerb)
            Me.columnPctDdHerbCov = New Global.System.Data.DataColumn("PctDdHerbCov", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPctDdHerbCov)
            Me.columnMixedShrub = New Global.System.Data.DataColumn("MixedShrub", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixedShrub)
            Me.columnLiveShrub = New Global.System.Data.DataColumn("LiveShrub", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveShrub)
            Me.columnDeadShrub = New Global.System.Data.DataColumn("DeadShrub", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadShrub)
            Me.columnMixedCrown = New Global.System.Data.DataColumn("MixedCrown", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixedCrown)
            Me.columnLiveCrown = New Global.System.Data.DataColumn("LiveCrown", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveCrown)
            Me.columnDeadCrown = New Global.System.Data.DataColumn("DeadCrown", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadCrown)
            Me.columnFireType = New Global.System.Data.DataColumn("FireType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFireType)
            Me.columnFireAct = New Global.System.Data.DataColumn("FireAct", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFireAct)
            Me.columnSRate = New Global.System.Data.DataColumn("SRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSRate)
            Me.columnFireSprAz = New Global.System.Data.DataColumn("FireSprAz", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFireSprAz)
            Me.columnFLength = New Global.System.Data.DataColumn("FLength", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLength)
            Me.columnFlameHt = New Global.System.Data.DataColumn("FlameHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlameHt)
            Me.columnFDepth = New Global.System.Data.DataColumn("FDepth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFDepth)
            Me.columnSpot = New Global.System.Data.DataColumn("Spot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpot)
            Me.columnSpotMin = New Global.System.Data.DataColumn("SpotMin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpotMin)
            Me.columnSpotMax = New Global.System.Data.DataColumn("SpotMax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpotMax)
            Me.columnPlume = New Global.System.Data.DataColumn("Plume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlume)
            Me.columnPlumeAz = New Global.System.Data.DataColumn("PlumeAz", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlumeAz)
            Me.columnPlumeHt = New Global.System.Data.DataColumn("PlumeHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlumeHt)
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
            Me.columnRefId.Caption = "RefID"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSum_FBRow() As DataSum_FBRow
            Return CType(Me.NewRow,DataSum_FBRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSum_FBRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSum_FBRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataSum_FBRowChanged(Me, New DataSum_FBRowChangeEvent(CType(e.Row,DataSum_FBRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataSum_FBRowChanging(Me, New DataSum_FBRowChangeEvent(CType(e.Row,DataSum_FBRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataSum_FBRowDeleted(Me, New DataSum_FBRowChangeEvent(CType(e.Row,DataSum_FBRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataSum_FBRowDeleting(Me, New DataSum_FBRowChangeEvent(CType(e.Row,DataSum_FBRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSum_FBRow(ByVal row As DataSum_FBRow)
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
            attribute2.FixedValue = "DataSum_FBDataTable"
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
