Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_PDDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_PDRow)
        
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
            Me.columnLandform = New Global.System.Data.DataColumn("Landform", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLandform)
            Me.columnVShape = New Global.System.Data.DataColumn("VShape", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVShape)
            Me.columnHShape = New Global.System.Data.DataColumn("HShape", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHShape)
            Me.columnGeol1 = New Global.System.Data.DataColumn("Geol1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeol1)
            Me.columnGeol2 = New Global.System.Data.DataColumn("Geol2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeol2)
            Me.columnSoilTex = New Global.System.Data.DataColumn("SoilTex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSoilTex)
            Me.columnEType = New Global.System.Data.DataColumn("EType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEType)
            Me.columnESev = New Global.System.Data.DataColumn("ESev", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESev)
            Me.columnTreeC = New Global.System.Data.DataColumn("TreeC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTreeC)
            Me.columnSeedC = New Global.System.Data.DataColumn("SeedC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeedC)
            Me.columnSapC = New Global.System.Data.DataColumn("SapC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSapC)
            Me.columnPoleC = New Global.System.Data.DataColumn("PoleC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoleC)
            Me.columnMedC = New Global.System.Data.DataColumn("MedC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMedC)
            Me.columnLTreeC = New Global.System.Data.DataColumn("LTreeC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLTreeC)
            Me.columnVLTreeC = New Global.System.Data.DataColumn("VLTreeC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVLTreeC)
            Me.columnShrubC = New Global.System.Data.DataColumn("ShrubC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShrubC)
            Me.columnLShrubC = New Global.System.Data.DataColumn("LShrubC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLShrubC)
            Me.columnMShrubC = New Global.System.Data.DataColumn("MShrubC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMShrubC)
            Me.columnTShrubC = New Global.System.Data.DataColumn("TShrubC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTShrubC)
            Me.columnGramC = New Global.System.Data.DataColumn("GramC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGramC)
            Me.columnForbC = New Global.System.Data.DataColumn("ForbC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForbC)
            Me.columnFernC = New Global.System.Data.DataColumn("FernC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFernC)
            Me.columnMossC = New Global.System.Data.DataColumn("MossC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMossC)
            Me.columnUSpp1 = New Global.System.Data.DataColumn("USpp1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSpp1)
            Me.columnUSpp2 = New Global.System.Data.DataColumn("USpp2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSpp2)
            Me.columnMSpp1 = New Global.System.Data.DataColumn("MSpp1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMSpp1)
            Me.columnMSpp2 = New Global.System.Data.DataColumn("MSpp2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMSpp2)
            Me.columnLSpp1 = New Global.System.Data.DataColumn("LSpp1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLSpp1)
            Me.columnLSpp2 = New Global.System.Data.DataColumn("LSpp2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLSpp2)
            Me.columnPVTId = New Global.System.Data.DataColumn("PVTId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPVTId)
            Me.columnPotForm = New Global.System.Data.DataColumn("PotForm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPotForm)
            Me.columnBSoilGC = New Global.System.Data.DataColumn("BSoilGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBSoilGC)
            Me.columnGravelGC = New Global.System.Data.DataColumn("GravelGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGravelGC)
            Me.columnRockGC = New Global.System.Data.DataColumn("RockGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRockGC)
            Me.columnDuffGC = New Global.System.Data.DataColumn("DuffGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffGC)
            Me.columnWoodGC = New Global.System.Data.DataColumn("WoodGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWoodGC)
            Me.columnMossGC = New Global.System.Data.DataColumn("MossGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMossGC)
            Me.columnCharGC = New Global.System.Data.DataColumn("CharGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCharGC)
            Me.columnAshGC = New Global.System.Data.DataColumn("AshGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAshGC)
            Me.columnBVegGC = New Global.System.Data.DataColumn("BVegGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBVegGC)
            Me.columnWaterGC = New Global.System.Data.DataColumn("WaterGC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaterGC)
            Me.columnFBFM = New Global.System.Data.DataColumn("FBFM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFBFM)
            Me.columnFBFMCode = New Global.System.Data.DataColumn("FBFMCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFBFMCode)
            Me.columnPhotoSeries = New Global.System.Data.DataColumn("PhotoSeries", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhotoSeries)
            Me.columnSHT = New Global.System.Data.DataColumn("SHT", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSHT)
            Me.columnCBH = New Global.System.Data.DataColumn("CBH", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBH)
            Me.columnCanopyC = New Global.System.Data.DataColumn("CanopyC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCanopyC)
            Me.columnFLength = New Global.System.Data.DataColumn("FLength", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLength)
            Me.columnSRate = New Global.System.Data.DataColumn("SRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSRate)
            Me.columnFBehavPic = New Global.System.Data.DataColumn("FBehavPic", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFBehavPic)
            Me.columnFSCSub = New Global.System.Data.DataColumn("FSCSub", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFSCSub)
            Me.columnFSCVeg = New Global.System.Data.DataColumn("FSCVeg", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFSCVeg)
            Me.columnFireID = New Global.System.Data.DataColumn("FireID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFireID)
            Me.columnPhoto1 = New Global.System.Data.DataColumn("Photo1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto1)
            Me.columnPhoto1Az = New Global.System.Data.DataColumn("Photo1Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto1Az)
            Me.columnPhoto1Comm = New Global.System.Data.DataColumn("Photo1Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto1Comm)
            Me.columnPhoto2 = New Global.System.Data.DataColumn("Photo2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto2)
            Me.columnPhoto2Az = New Global.System.Data.DataColumn("Photo2Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto2Az)
            Me.columnPhoto2Comm = New Global.System.Data.DataColumn("Photo2Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto2Comm)
            Me.columnPhoto3 = New Global.System.Data.DataColumn("Photo3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto3)
            Me.columnPhoto3Az = New Global.System.Data.DataColumn("Photo3Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto3Az)
            Me.columnPhoto3Comm = New Global.System.Data.DataColumn("Photo3Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto3Comm)
            Me.columnPhoto4 = New Global.System.Data.DataColumn("Photo4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto4)
            Me.columnPhoto4Az = New Global.System.Data.DataColumn("Photo4Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto4Az)
            Me.columnPhoto4Comm = New Global.System.Data.DataColumn("Photo4Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto4Comm)
            Me.columnPhoto5 = New Global.System.Data.DataColumn("Photo5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto5)
            Me.columnPhoto5Az = New Global.System.Data.DataColumn("Photo5Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto5Az)
            Me.columnPhoto5Comm = New Global.System.Data.DataColumn("Photo5Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto5Comm)
            Me.columnPhoto6 = New Global.System.Data.DataColumn("Photo6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto6)
            Me.columnPhoto6Az = New Global.System.Data.DataColumn("Photo6Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto6Az)
            Me.columnPhoto6Comm = New Global.System.Data.DataColumn("Photo6Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto6Comm)
            Me.columnPhoto7 = New Global.System.Data.DataColumn("Photo7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto7)
            Me.columnPhoto7Az = New Global.System.Data.DataColumn("Photo7Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto7Az)
            Me.columnPhoto7Comm = New Global.System.Data.DataColumn("Photo7Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto7Comm)
            Me.columnPhoto8 = New Global.System.Data.DataColumn("Photo8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto8)
            Me.columnPhoto8Az = New Global.System.Data.DataColumn("Photo8Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto8Az)
            Me.columnPhoto8Comm = New Global.System.Data.DataColumn("Photo8Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto8Comm)
            Me.columnPhoto9 = New Global.System.Data.DataColumn("Photo9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto9)
            Me.columnPhoto9Az = New Global.System.Data.DataColumn("Photo9Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto9Az)
            Me.columnPhoto9Comm = New Global.System.Data.DataColumn("Photo9Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto9Comm)
            Me.columnPhoto10 = New Global.System.Data.DataColumn("Photo10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto10)
            Me.columnPhoto10Az = New Global.System.Data.DataColumn("Photo10Az", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto10Az)
            Me.columnPhoto10Comm = New Global.System.Data.DataColumn("Photo10Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto10Comm)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnUV1 = New Global.System.Data.DataColumn("UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV1)
            Me.columnUV2 = New Global.System.Data.DataColumn("UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV2)
            Me.columnUV3 = New Global.System.Data.DataColumn("UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV3)
            Me.columnSiteIndex = New Global.System.Data.DataColumn("SiteIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteIndex)
            Me.columnSiteIndSpp = New Global.System.Data.DataColumn("SiteIndSpp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSiteIndSpp)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSum_PDRow() As DataSum_PDRow
            Return CType(Me.NewRow,DataSum_PDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSum_PDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSum_PDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataSum_PDRowChanged(Me, New DataSum_PDRowChangeEvent(CType(e.Row,DataSum_PDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataSum_PDRowChanging(Me, New DataSum_PDRowChangeEvent(CType(e.Row,DataSum_PDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataSum_PDRowDeleted(Me, New DataSum_PDRowChangeEvent(CType(e.Row,DataSum_PDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataSum_PDRowDeleting(Me, New DataSum_PDRowChangeEvent(CType(e.Row,DataSum_PDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSum_PDRow(ByVal row As DataSum_PDRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As PELTALINSummaryDataSet = New PELTALINSummaryDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DataSum_PDDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class DataSumFLDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumFLRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnOneHr As Global.System.Data.DataColumn
        
        Private columnTenHr As Global.System.Data.DataColumn
        
        Private columnHunHr As Global.System.Data.DataColumn
        
        Private columnFineWood As Global.System.Data.DataColumn
        
        Private columnThSound As Global.System.Data.DataColumn
        
        Private columnThRotten As Global.System.Data.DataColumn
        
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
        
        Private columnTh_3_6_Snd As Global.System.Data.DataColumn
        
        Private columnTh_6_12_Snd As Global.System.Data.DataColumn
        
        Private columnTh_12_20_Snd As Global.System.Data.DataColumn
        
        Private columnTh_20_35_Snd As Global.System.Data.DataColumn
        
        Private columnTh_35_50_Snd As Global.System.Data.DataColumn
        
        Private columnTh_GT_50_Snd As Global.System.Data.DataColumn
        
        Private columnTh_3_6_Rot As Global.System.Data.DataColumn
        
        Private columnTh_6_12_Rot As Global.System.Data.DataColumn
        
        Private columnTh_12_20_Rot As Global.System.Data.DataColumn
        
        Private columnTh_20_35_Rot As Global.System.Data.DataColumn
        
        Private columnTh_35_50_Rot As Global.System.Data.DataColumn
        
        Private columnTh_GT_50_Rot As Global.System.Data.DataColumn
        
        Private columnTotalWood As Global.System.Data.DataColumn
        
        Private columnDuff As Global.System.Data.DataColumn
        
        Private columnLitter As Global.System.Data.DataColumn
        
        Private columnTotalAll As Global.System.Data.DataColumn
        
        Private columnDuffDep As Global.System.Data.DataColumn
        
        Private columnLittDep As Global.System.Data.DataColumn
        
        Private columnTotDep As Global.System.Data.DataColumn
        
        Private columnFuelBedDep As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataSumFL"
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
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFLRowChanging As DataSumFLRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFLRowChanged As DataSumFLRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFLRowDeleting As DataSumFLRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFLRowDeleted As DataSumFLRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
