Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_PDDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_PDRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnLandform As Global.System.Data.DataColumn
        
        Private columnVShape As Global.System.Data.DataColumn
        
        Private columnHShape As Global.System.Data.DataColumn
        
        Private columnGeol1 As Global.System.Data.DataColumn
        
        Private columnGeol2 As Global.System.Data.DataColumn
        
        Private columnSoilTex As Global.System.Data.DataColumn
        
        Private columnEType As Global.System.Data.DataColumn
        
        Private columnESev As Global.System.Data.DataColumn
        
        Private columnTreeC As Global.System.Data.DataColumn
        
        Private columnSeedC As Global.System.Data.DataColumn
        
        Private columnSapC As Global.System.Data.DataColumn
        
        Private columnPoleC As Global.System.Data.DataColumn
        
        Private columnMedC As Global.System.Data.DataColumn
        
        Private columnLTreeC As Global.System.Data.DataColumn
        
        Private columnVLTreeC As Global.System.Data.DataColumn
        
        Private columnShrubC As Global.System.Data.DataColumn
        
        Private columnLShrubC As Global.System.Data.DataColumn
        
        Private columnMShrubC As Global.System.Data.DataColumn
        
        Private columnTShrubC As Global.System.Data.DataColumn
        
        Private columnGramC As Global.System.Data.DataColumn
        
        Private columnForbC As Global.System.Data.DataColumn
        
        Private columnFernC As Global.System.Data.DataColumn
        
        Private columnMossC As Global.System.Data.DataColumn
        
        Private columnUSpp1 As Global.System.Data.DataColumn
        
        Private columnUSpp2 As Global.System.Data.DataColumn
        
        Private columnMSpp1 As Global.System.Data.DataColumn
        
        Private columnMSpp2 As Global.System.Data.DataColumn
        
        Private columnLSpp1 As Global.System.Data.DataColumn
        
        Private columnLSpp2 As Global.System.Data.DataColumn
        
        Private columnPVTId As Global.System.Data.DataColumn
        
        Private columnPotForm As Global.System.Data.DataColumn
        
        Private columnBSoilGC As Global.System.Data.DataColumn
        
        Private columnGravelGC As Global.System.Data.DataColumn
        
        Private columnRockGC As Global.System.Data.DataColumn
        
        Private columnDuffGC As Global.System.Data.DataColumn
        
        Private columnWoodGC As Global.System.Data.DataColumn
        
        Private columnMossGC As Global.System.Data.DataColumn
        
        Private columnCharGC As Global.System.Data.DataColumn
        
        Private columnAshGC As Global.System.Data.DataColumn
        
        Private columnBVegGC As Global.System.Data.DataColumn
        
        Private columnWaterGC As Global.System.Data.DataColumn
        
        Private columnFBFM As Global.System.Data.DataColumn
        
        Private columnFBFMCode As Global.System.Data.DataColumn
        
        Private columnPhotoSeries As Global.System.Data.DataColumn
        
        Private columnSHT As Global.System.Data.DataColumn
        
        Private columnCBH As Global.System.Data.DataColumn
        
        Private columnCanopyC As Global.System.Data.DataColumn
        
        Private columnFLength As Global.System.Data.DataColumn
        
        Private columnSRate As Global.System.Data.DataColumn
        
        Private columnFBehavPic As Global.System.Data.DataColumn
        
        Private columnFSCSub As Global.System.Data.DataColumn
        
        Private columnFSCVeg As Global.System.Data.DataColumn
        
        Private columnFireID As Global.System.Data.DataColumn
        
        Private columnPhoto1 As Global.System.Data.DataColumn
        
        Private columnPhoto1Az As Global.System.Data.DataColumn
        
        Private columnPhoto1Comm As Global.System.Data.DataColumn
        
        Private columnPhoto2 As Global.System.Data.DataColumn
        
        Private columnPhoto2Az As Global.System.Data.DataColumn
        
        Private columnPhoto2Comm As Global.System.Data.DataColumn
        
        Private columnPhoto3 As Global.System.Data.DataColumn
        
        Private columnPhoto3Az As Global.System.Data.DataColumn
        
        Private columnPhoto3Comm As Global.System.Data.DataColumn
        
        Private columnPhoto4 As Global.System.Data.DataColumn
        
        Private columnPhoto4Az As Global.System.Data.DataColumn
        
        Private columnPhoto4Comm As Global.System.Data.DataColumn
        
        Private columnPhoto5 As Global.System.Data.DataColumn
        
        Private columnPhoto5Az As Global.System.Data.DataColumn
        
        Private columnPhoto5Comm As Global.System.Data.DataColumn
        
        Private columnPhoto6 As Global.System.Data.DataColumn
        
        Private columnPhoto6Az As Global.System.Data.DataColumn
        
        Private columnPhoto6Comm As Global.System.Data.DataColumn
        
        Private columnPhoto7 As Global.System.Data.DataColumn
        
        Private columnPhoto7Az As Global.System.Data.DataColumn
        
        Private columnPhoto7Comm As Global.System.Data.DataColumn
        
        Private columnPhoto8 As Global.System.Data.DataColumn
        
        Private columnPhoto8Az As Global.System.Data.DataColumn
        
        Private columnPhoto8Comm As Global.System.Data.DataColumn
        
        Private columnPhoto9 As Global.System.Data.DataColumn
        
        Private columnPhoto9Az As Global.System.Data.DataColumn
        
        Private columnPhoto9Comm As Global.System.Data.DataColumn
        
        Private columnPhoto10 As Global.System.Data.DataColumn
        
        Private columnPhoto10Az As Global.System.Data.DataColumn
        
        Private columnPhoto10Comm As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnUV1 As Global.System.Data.DataColumn
        
        Private columnUV2 As Global.System.Data.DataColumn
        
        Private columnUV3 As Global.System.Data.DataColumn
        
        Private columnSiteIndex As Global.System.Data.DataColumn
        
        Private columnSiteIndSpp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo3AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto3Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo3CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto3Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo4AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto4Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo4CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto4Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo5AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto5Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo5CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto5Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo6AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto6Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo6CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto6Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo7AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto7Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo7CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto7Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo8AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto8Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo8CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto8Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo9AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto9Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo9CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto9Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo10AzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto10Az
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Photo10CommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoto10Comm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnUV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnUV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnUV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SiteIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SiteIndSppColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiteIndSpp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DataSum_PDRow
            Get
                Return CType(Me.Rows(index),DataSum_PDRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_PDRowChanging As DataSum_PDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_PDRowChanged As DataSum_PDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_PDRowDeleting As DataSum_PDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSum_PDRowDeleted As DataSum_PDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddDataSum_PDRow(ByVal row As DataSum_PDRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddDataSum_PDRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal Landform As String,  _
                    ByVal VShape As String,  _
                    ByVal HShape As String,  _
                    ByVal Geol1 As String,  _
                    ByVal Geol2 As String,  _
                    ByVal SoilTex As String,  _
                    ByVal EType As String,  _
                    ByVal ESev As String,  _
                    ByVal TreeC As Double,  _
                    ByVal SeedC As Double,  _
                    ByVal SapC As Double,  _
                    ByVal PoleC As Double,  _
                    ByVal MedC As Double,  _
                    ByVal LTreeC As Double,  _
                    ByVal VLTreeC As Double,  _
                    ByVal ShrubC As Double,  _
                    ByVal LShrubC As Double,  _
                    ByVal MShrubC As Double,  _
                    ByVal TShrubC As Double,  _
                    ByVal GramC As Double,  _
                    ByVal ForbC As Double,  _
                    ByVal FernC As Double,  _
                    ByVal MossC As Double,  _
                    ByVal USpp1 As String,  _
                    ByVal USpp2 As String,  _
                    ByVal MSpp1 As String,  _
                    ByVal MSpp2 As String,  _
                    ByVal LSpp1 As String,  _
                    ByVal LSpp2 As String,  _
                    ByVal PVTId As String,  _
                    ByVal PotForm As String,  _
                    ByVal BSoilGC As Double,  _
                    ByVal GravelGC As Double,  _
                    ByVal RockGC As Double,  _
                    ByVal DuffGC As Double,  _
                    ByVal WoodGC As Double,  _
                    ByVal MossGC As Double,  _
                    ByVal CharGC As Double,  _
                    ByVal AshGC As Double,  _
                    ByVal BVegGC As Double,  _
                    ByVal WaterGC As Double,  _
                    ByVal FBFM As Integer,  _
                    ByVal FBFMCode As String,  _
                    ByVal PhotoSeries As String,  _
                    ByVal SHT As Double,  _
                    ByVal CBH As Double,  _
                    ByVal CanopyC As Double,  _
                    ByVal FLength As Double,  _
                    ByVal SRate As Double,  _
                    ByVal FBehavPic As String,  _
                    ByVal FSCSub As Double,  _
                    ByVal FSCVeg As Double,  _
                    ByVal FireID As String,  _
                    ByVal Photo1 As String,  _
                    ByVal Photo1Az As String,  _
                    ByVal Photo1Comm As String,  _
                    ByVal Photo2 As String,  _
                    ByVal Photo2Az As String,  _
                    ByVal Photo2Comm As String,  _
                    ByVal Photo3 As String,  _
                    ByVal Photo3Az As String,  _
                    ByVal Photo3Comm As String,  _
                    ByVal Photo4 As String,  _
                    ByVal Photo4Az As String,  _
                    ByVal Photo4Comm As String,  _
                    ByVal Photo5 As String,  _
                    ByVal Photo5Az As String,  _
                    ByVal Photo5Comm As String,  _
                    ByVal Photo6 As String,  _
                    ByVal Photo6Az As String,  _
                    ByVal Photo6Comm As String,  _
                    ByVal Photo7 As String,  _
                    ByVal Photo7Az As String,  _
                    ByVal Photo7Comm As String,  _
                    ByVal Photo8 As String,  _
                    ByVal Photo8Az As String,  _
                    ByVal Photo8Comm As String,  _
                    ByVal Photo9 As String,  _
                    ByVal Photo9Az As String,  _
                    ByVal Photo9Comm As String,  _
                    ByVal Photo10 As String,  _
                    ByVal Photo10Az As String,  _
                    ByVal Photo10Comm As String,  _
                    ByVal Comment As String,  _
                    ByVal UV1 As String,  _
                    ByVal UV2 As String,  _
                    ByVal UV3 As String,  _
                    ByVal SiteIndex As Integer,  _
                    ByVal SiteIndSpp As String) As DataSum_PDRow
            Dim rowDataSum_PDRow As DataSum_PDRow = CType(Me.NewRow,DataSum_PDRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, Landform, VShape, HShape, Geol1, Geol2, SoilTex, EType, ESev, TreeC, SeedC, SapC, PoleC, MedC, LTreeC, VLTreeC, ShrubC, LShrubC, MShrubC, TShrubC, GramC, ForbC, FernC, MossC, USpp1, USpp2, MSpp1, MSpp2, LSpp1, LSpp2, PVTId, PotForm, BSoilGC, GravelGC, RockGC, DuffGC, WoodGC, MossGC, CharGC, AshGC, BVegGC, WaterGC, FBFM, FBFMCode, PhotoSeries, SHT, CBH, CanopyC, FLength, SRate, FBehavPic, FSCSub, FSCVeg, FireID, Photo1, Photo1Az, Photo1Comm, Photo2, Photo2Az, Photo2Comm, Photo3, Photo3Az, Photo3Comm, Photo4, Photo4Az, Photo4Comm, Photo5, Photo5Az, Photo5Comm, Photo6, Photo6Az, Photo6Comm, Photo7, Photo7Az, Photo7Comm, Photo8, Photo8Az, Photo8Comm, Photo9, Photo9Az, Photo9Comm, Photo10, Photo10Az, Photo10Comm, Comment, UV1, UV2, UV3, SiteIndex, SiteIndSpp}
            rowDataSum_PDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataSum_PDRow)
            Return rowDataSum_PDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataSum_PDDataTable = CType(MyBase.Clone,DataSum_PDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataSum_PDDataTable()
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
            Me.columnLandform = MyBase.Columns("Landform")
            Me.columnVShape = MyBase.Columns("VShape")
            Me.columnHShape = MyBase.Columns("HShape")
            Me.columnGeol1 = MyBase.Columns("Geol1")
            Me.columnGeol2 = MyBase.Columns("Geol2")
            Me.columnSoilTex = MyBase.Columns("SoilTex")
            Me.columnEType = MyBase.Columns("EType")
            Me.columnESev = MyBase.Columns("ESev")
            Me.columnTreeC = MyBase.Columns("TreeC")
            Me.columnSeedC = MyBase.Columns("SeedC")
            Me.columnSapC = MyBase.Columns("SapC")
            Me.columnPoleC = MyBase.Columns("PoleC")
            Me.columnMedC = MyBase.Columns("MedC")
            Me.columnLTreeC = MyBase.Columns("LTreeC")
            Me.columnVLTreeC = MyBase.Columns("VLTreeC")
            Me.columnShrubC = MyBase.Columns("ShrubC")
            Me.columnLShrubC = MyBase.Columns("LShrubC")
            Me.columnMShrubC = MyBase.Columns("MShrubC")
            Me.columnTShrubC = MyBase.Columns("TShrubC")
            Me.columnGramC = MyBase.Columns("GramC")
            Me.columnForbC = MyBase.Columns("ForbC")
            Me.columnFernC = MyBase.Columns("FernC")
            Me.columnMossC = MyBase.Columns("MossC")
            Me.columnUSpp1 = MyBase.Columns("USpp1")
            Me.columnUSpp2 = MyBase.Columns("USpp2")
            Me.columnMSpp1 = MyBase.Columns("MSpp1")
            Me.columnMSpp2 = MyBase.Columns("MSpp2")
            Me.columnLSpp1 = MyBase.Columns("LSpp1")
            Me.columnLSpp2 = MyBase.Columns("LSpp2")
            Me.columnPVTId = MyBase.Columns("PVTId")
            Me.columnPotForm = MyBase.Columns("PotForm")
            Me.columnBSoilGC = MyBase.Columns("BSoilGC")
            Me.columnGravelGC = MyBase.Columns("GravelGC")
            Me.columnRockGC = MyBase.Columns("RockGC")
            Me.columnDuffGC = MyBase.Columns("DuffGC")
            Me.columnWoodGC = MyBase.Columns("WoodGC")
            Me.columnMossGC = MyBase.Columns("MossGC")
            Me.columnCharGC = MyBase.Columns("CharGC")
            Me.columnAshGC = MyBase.Columns("AshGC")
            Me.columnBVegGC = MyBase.Columns("BVegGC")
            Me.columnWaterGC = MyBase.Columns("WaterGC")
            Me.columnFBFM = MyBase.Columns("FBFM")
            Me.columnFBFMCode = MyBase.Columns("FBFMCode")
            Me.columnPhotoSeries = MyBase.Columns("PhotoSeries")
            Me.columnSHT = MyBase.Columns("SHT")
            Me.columnCBH = MyBase.Columns("CBH")
            Me.columnCanopyC = MyBase.Columns("CanopyC")
            Me.columnFLength = MyBase.Columns("FLength")
            Me.columnSRate = MyBase.Columns("SRate")
            Me.columnFBehavPic = MyBase.Columns("FBehavPic")
            Me.columnFSCSub = MyBase.Columns("FSCSub")
            Me.columnFSCVeg = MyBase.Columns("FSCVeg")
            Me.columnFireID = MyBase.Columns("FireID")
            Me.columnPhoto1 = MyBase.Columns("Photo1")
            Me.columnPhoto1Az = MyBase.Columns("Photo1Az")
            Me.columnPhoto1Comm = MyBase.Columns("Photo1Comm")
            Me.columnPhoto2 = MyBase.Columns("Photo2")
            Me.columnPhoto2Az = MyBase.Columns("Photo2Az")
            Me.columnPhoto2Comm = MyBase.Columns("Photo2Comm")
            Me.columnPhoto3 = MyBase.Columns("Photo3")
            Me.columnPhoto3Az = MyBase.Columns("Photo3Az")
            Me.columnPhoto3Comm = MyBase.Columns("Photo3Comm")
            Me.columnPhoto4 = MyBase.Columns("Photo4")
            Me.columnPhoto4Az = MyBase.Columns("Photo4Az")
            Me.columnPhoto4Comm = MyBase.Columns("Photo4Comm")
            Me.columnPhoto5 = MyBase.Columns("Photo5")
            Me.columnPhoto5Az = MyBase.Columns("Photo5Az")
            Me.columnPhoto5Comm = MyBase.Columns("Photo5Comm")
            Me.columnPhoto6 = MyBase.Columns("Photo6")
            Me.columnPhoto6Az = MyBase.Columns("Photo6Az")
            Me.columnPhoto6Comm = MyBase.Columns("Photo6Comm")
            Me.columnPhoto7 = MyBase.Columns("Photo7")
            Me.columnPhoto7Az = MyBase.Columns("Photo7Az")
            Me.columnPhoto7Comm = MyBase.Columns("Photo7Comm")
            Me.columnPhoto8 = MyBase.Columns("Photo8")
            Me.columnPhoto8Az = MyBase.Columns("Photo8Az")
            Me.columnPhoto8Comm = MyBase.Columns("Photo8Comm")
            Me.columnPhoto9 = MyBase.Columns("Photo9")
            Me.columnPhoto9Az = MyBase.Columns("Photo9Az")
            Me.columnPhoto9Comm = MyBase.Columns("Photo9Comm")
            Me.columnPhoto10 = MyBase.Columns("Photo10")
            Me.columnPhoto10Az = MyBase.Columns("Photo10Az")
            Me.columnPhoto10Comm = MyBase.Columns("Photo10Comm")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnUV1 = MyBase.Columns("UV1")
            Me.columnUV2 = MyBase.Columns("UV2")
            Me.columnUV3 = MyBase.Columns("UV3")
            Me.columnSiteIndex = MyBase.Columns("SiteIndex")
            Me.columnSiteIndSpp = MyBase.Columns("SiteIndSpp")
        End Sub
        
    End Class
    
End Class
End Namespace
