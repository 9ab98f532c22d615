Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumTD_TempDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumTD_TempRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStrata = New Global.System.Data.DataColumn("Strata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrata)
            Me.columnPlotCount = New Global.System.Data.DataColumn("PlotCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCount)
            Me.columnStrataCountTrees = New Global.System.Data.DataColumn("StrataCountTrees", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrataCountTrees)
            Me.columnStrataCountSaplings = New Global.System.Data.DataColumn("StrataCountSaplings", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrataCountSaplings)
            Me.columnStrataCountSeedlings = New Global.System.Data.DataColumn("StrataCountSeedlings", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrataCountSeedlings)
            Me.columnPlotCountTree = New Global.System.Data.DataColumn("PlotCountTree", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountTree)
            Me.columnPlotCountSap = New Global.System.Data.DataColumn("PlotCountSap", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountSap)
            Me.columnPlotCountSeed = New Global.System.Data.DataColumn("PlotCountSeed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlotCountSeed)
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
            Me.columnMature = New Global.System.Data.DataColumn("Mature", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMature)
            Me.columnSapling = New Global.System.Data.DataColumn("Sapling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSapling)
            Me.columnSeedling = New Global.System.Data.DataColumn("Seedling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeedling)
            Me.columnSnag = New Global.System.Data.DataColumn("Snag", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSnag)
            Me.columnTotal = New Global.System.Data.DataColumn("Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnBA = New Global.System.Data.DataColumn("BA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBA)
            Me.columnLiCrBHt = New Global.System.Data.DataColumn("LiCrBHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiCrBHt)
            Me.columnHeight = New Global.System.Data.DataColumn("Height", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeight)
            Me.columnQMD = New Global.System.Data.DataColumn("QMD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMD)
            Me.columnDBH2Sum = New Global.System.Data.DataColumn("DBH2Sum", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBH2Sum)
            Me.columnDBH2SumCount = New Global.System.Data.DataColumn("DBH2SumCount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBH2SumCount)
            Me.columnCrFuBHt = New Global.System.Data.DataColumn("CrFuBHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrFuBHt)
            Me.columnCrScPct = New Global.System.Data.DataColumn("CrScPct", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrScPct)
            Me.columnScorchHt = New Global.System.Data.DataColumn("ScorchHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScorchHt)
            Me.columnCharHt = New Global.System.Data.DataColumn("CharHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCharHt)
            Me.columnLiveSeedling = New Global.System.Data.DataColumn("LiveSeedling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveSeedling)
            Me.columnDeadSeedling = New Global.System.Data.DataColumn("DeadSeedling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadSeedling)
            Me.columnLiveSapling = New Global.System.Data.DataColumn("LiveSapling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiveSapling)
            Me.columnDeadSapling = New Global.System.Data.DataColumn("DeadSapling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeadSapling)
            Me.columnCommName = New Global.System.Data.DataColumn("CommName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommName)
            Me.columnSciName = New Global.System.Data.DataColumn("SciName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSciName)
            Me.columnBASapling = New Global.System.Data.DataColumn("BASapling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBASapling)
            Me.columnCrwnRto = New Global.System.Data.DataColumn("CrwnRto", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrwnRto)
            Me.columnTreePlotSize = New Global.System.Data.DataColumn("TreePlotSize", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTreePlotSize)
            Me.columnSapPlotSize = New Global.System.Data.DataColumn("SapPlotSize", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSapPlotSize)
            Me.columnSeedPlotSize = New Global.System.Data.DataColumn("SeedPlotSize", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeedPlotSize)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatusOrd.AllowDBNull = false
            Me.columnMonStatus.MaxLength = 150
            Me.columnSpecies.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSumTD_TempRow() As DataSumTD_TempRow
            Return CType(Me.NewRow,DataSumTD_TempRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSumTD_TempRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSumTD_TempRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataSumTD_TempRowChanged(Me, New DataSumTD_TempRowChangeEvent(CType(e.Row,DataSumTD_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataSumTD_TempRowChanging(Me, New DataSumTD_TempRowChangeEvent(CType(e.Row,DataSumTD_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataSumTD_TempRowDeleted(Me, New DataSumTD_TempRowChangeEvent(CType(e.Row,DataSumTD_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataSumTD_TempRowDeleting(Me, New DataSumTD_TempRowChangeEvent(CType(e.Row,DataSumTD_TempRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSumTD_TempRow(ByVal row As DataSumTD_TempRow)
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
            attribute2.FixedValue = "DataSumTD_TempDataTable"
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
    Partial Public Class CBI_DataDataTable
        Inherits Global.System.Data.TypedTableBase(Of CBI_DataRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnLatitude As Global.System.Data.DataColumn
        
        Private columnLongitude As Global.System.Data.DataColumn
        
        Private columnUTM_X As Global.System.Data.DataColumn
        
        Private columnUTM_Y As Global.System.Data.DataColumn
        
        Private columnUTM_Zone As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnPDOP As Global.System.Data.DataColumn
        
        Private columnPrecision As Global.System.Data.DataColumn
        
        Private columnInfo_CBIUnits As Global.System.Data.DataColumn
        
        Private columnInfo_DiameterOver As Global.System.Data.DataColumn
        
        Private columnInfo_DiameterUnder As Global.System.Data.DataColumn
        
        Private columnInfo_FireDate As Global.System.Data.DataColumn
        
        Private columnInfo_FireName As Global.System.Data.DataColumn
        
        Private columnInfo_Pct20Burn As Global.System.Data.DataColumn
        
        Private columnInfo_Pct30Burn As Global.System.Data.DataColumn
        
        Private columnInfo_NumPlotPhotos As Global.System.Data.DataColumn
        
        Private columnInfo_PlotPhotos As Global.System.Data.DataColumn
        
        Private columnInfo_Comment As Global.System.Data.DataColumn
        
        Private columnInfo_UV1 As Global.System.Data.DataColumn
        
        Private columnInfo_UV2 As Global.System.Data.DataColumn
        
        Private columnInfo_UV3 As Global.System.Data.DataColumn
        
        Private columnSub_pfLittCov As Global.System.Data.DataColumn
        
        Private columnSub_pfDuffCov As Global.System.Data.DataColumn
        
        Private columnSub_pfSoilRockCov As Global.System.Data.DataColumn
        
        Private columnSub_DepUnits As Global.System.Data.DataColumn
        
        Private columnSub_pfLittDep As Global.System.Data.DataColumn
        
        Private columnSub_pfDuffDep As Global.System.Data.DataColumn
        
        Private columnSub_pfFuelBed As Global.System.Data.DataColumn
        
        Private columnSub_LittLgtFuel As Global.System.Data.DataColumn
        
        Private columnSub_Duff As Global.System.Data.DataColumn
        
        Private columnSub_MedFuel As Global.System.Data.DataColumn
        
        Private columnSub_HeavyFuel As Global.System.Data.DataColumn
        
        Private columnSub_SoilColor As Global.System.Data.DataColumn
        
        Private columnSub_CBI1 As Global.System.Data.DataColumn
        
        Private columnSub_CBI2 As Global.System.Data.DataColumn
        
        Private columnSub_CBI3 As Global.System.Data.DataColumn
        
        Private columnSub_Sum As Global.System.Data.DataColumn
        
        Private columnSub_NRated As Global.System.Data.DataColumn
        
        Private columnSub_Mean As Global.System.Data.DataColumn
        
        Private columnSub_Comment As Global.System.Data.DataColumn
        
        Private columnSub_UV1 As Global.System.Data.DataColumn
        
        Private columnSub_UV2 As Global.System.Data.DataColumn
        
        Private columnSub_UV3 As Global.System.Data.DataColumn
        
        Private columnHerb_pfCov As Global.System.Data.DataColumn
        
        Private columnHerb_pfGrowFact As Global.System.Data.DataColumn
        
        Private columnHerb_pctFolAlt As Global.System.Data.DataColumn
        
        Private columnHerb_FreqLive As Global.System.Data.DataColumn
        
        Private columnHerb_Colonizers As Global.System.Data.DataColumn
        
        Private columnHerb_SppComp As Global.System.Data.DataColumn
        
        Private columnHerb_CBI1 As Global.System.Data.DataColumn
        
        Private columnHerb_CBI2 As Global.System.Data.DataColumn
        
        Private columnHerb_CBI3 As Global.System.Data.DataColumn
        
        Private columnHerb_Sum As Global.System.Data.DataColumn
        
        Private columnHerb_NRated As Global.System.Data.DataColumn
        
        Private columnHerb_Mean As Global.System.Data.DataColumn
        
        Private columnHerb_Comment As Global.System.Data.DataColumn
        
        Private columnHerb_UV1 As Global.System.Data.DataColumn
        
        Private columnHerb_UV2 As Global.System.Data.DataColumn
        
        Private columnHerb_UV3 As Global.System.Data.DataColumn
        
        Private columnTallShr_pfCov As Global.System.Data.DataColumn
        
        Private columnTallShr_pfGrowFact As Global.System.Data.DataColumn
        
        Private columnTallShr_PctFolAlt As Global.System.Data.DataColumn
        
        Private columnTallShr_FreqLive As Global.System.Data.DataColumn
        
        Private columnTallShr_ChangeCov As Global.System.Data.DataColumn
        
        Private columnTallShr_SppComp As Global.System.Data.DataColumn
        
        Private columnTallShr_CBI1 As Global.System.Data.DataColumn
        
        Private columnTallShr_CBI2 As Global.System.Data.DataColumn
        
        Private columnTallShr_CBI3 As Global.System.Data.DataColumn
        
        Private columnTallShr_Sum As Global.System.Data.DataColumn
        
        Private columnTallShr_NRated As Global.System.Data.DataColumn
        
        Private columnTallShr_Mean As Global.System.Data.DataColumn
        
        Private columnTallShr_UV1 As Global.System.Data.DataColumn
        
        Private columnTallShr_UV2 As Global.System.Data.DataColumn
        
        Private columnTallShr_UV3 As Global.System.Data.DataColumn
        
        Private columnTallShr_Comment As Global.System.Data.DataColumn
        
        Private columnIntTr_pfCov As Global.System.Data.DataColumn
        
        Private columnIntTr_pfLiveTrees As Global.System.Data.DataColumn
        
        Private columnIntTr_pfDeadTrees As Global.System.Data.DataColumn
        
        Private columnIntTr_Green As Global.System.Data.DataColumn
        
        Private columnIntTr_Black As Global.System.Data.DataColumn
        
        Private columnIntTr_Brown As Global.System.Data.DataColumn
        
        Private columnIntTr_CanopyMort As Global.System.Data.DataColumn
        
        Private columnIntTr_CharHgt As Global.System.Data.DataColumn
        
        Private columnIntTr_CBI1 As Global.System.Data.DataColumn
        
        Private columnIntTr_CBI2 As Global.System.Data.DataColumn
        
        Private columnIntTr_CBI3 As Global.System.Data.DataColumn
        
        Private columnIntTr_Sum As Global.System.Data.DataColumn
        
        Private columnIntTr_NRated As Global.System.Data.DataColumn
        
        Private columnIntTr_Mean As Global.System.Data.DataColumn
        
        Private columnIntTr_postfGirdled As Global.System.Data.DataColumn
        
        Private columnIntTr_postfFelled As Global.System.Data.DataColumn
        
        Private columnIntTr_postfTreeMort As Global.System.Data.DataColumn
        
        Private columnIntTr_Comment As Global.System.Data.DataColumn
        
        Private columnIntTr_UV1 As Global.System.Data.DataColumn
        
        Private columnIntTr_UV2 As Global.System.Data.DataColumn
        
        Private columnIntTr_UV3 As Global.System.Data.DataColumn
        
        Private columnBigTr_pfCov As Global.System.Data.DataColumn
        
        Private columnBigTr_pfLiveTrees As Global.System.Data.DataColumn
        
        Private columnBigTr_pfDeadTrees As Global.System.Data.DataColumn
        
        Private columnBigTr_Green As Global.System.Data.DataColumn
        
        Private columnBigTr_Black As Global.System.Data.DataColumn
        
        Private columnBigTr_Brown As Global.System.Data.DataColumn
        
        Private columnBigTr_CanopyMort As Global.System.Data.DataColumn
        
        Private columnBigTr_CharHgt As Global.System.Data.DataColumn
        
        Private columnBigTr_CBI1 As Global.System.Data.DataColumn
        
        Private columnBigTr_CBI2 As Global.System.Data.DataColumn
        
        Private columnBigTr_CBI3 As Global.System.Data.DataColumn
        
        Private columnBigTr_Sum As Global.System.Data.DataColumn
        
        Private columnBigTr_NRated As Global.System.Data.DataColumn
        
        Private columnBigTr_Mean As Global.System.Data.DataColumn
        
        Private columnBigTr_postfGirdled As Global.System.Data.DataColumn
        
        Private columnBigTr_postfFelled As Global.System.Data.DataColumn
        
        Private columnBigTr_postfTreeMort As Global.System.Data.DataColumn
        
        Private columnBigTr_Comment As Global.System.Data.DataColumn
        
        Private columnBigTr_UV1 As Global.System.Data.DataColumn
        
        Private columnBigTr_UV2 As Global.System.Data.DataColumn
        
        Private columnBigTr_UV3 As Global.System.Data.DataColumn
        
        Private columnSum_US_Sum As Global.System.Data.DataColumn
        
        Private columnSum_US_Nrated As Global.System.Data.DataColumn
        
        Private columnSum_US_Mean As Global.System.Data.DataColumn
        
        Private columnSum_OS_Sum As Global.System.Data.DataColumn
        
        Private columnSum_OS_Nrated As Global.System.Data.DataColumn
        
        Private columnSum_OS_Mean As Global.System.Data.DataColumn
        
        Private columnSum_PT_Sum As Global.System.Data.DataColumn
        
        Private columnSum_PT_Nrated As Global.System.Data.DataColumn
        
        Private columnSum_PT_Mean As Global.System.Data.DataColumn
        
        Private columnSum_Comment As Global.System.Data.DataColumn
        
        Private columnSum_UV1 As Global.System.Data.DataColumn
        
        Private columnSum_UV2 As Global.System.Data.DataColumn
        
        Private columnSum_UV3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CBI_Data"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ProjUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property Macroplot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroplot_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property MacroplotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroplot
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
        Public ReadOnly Property MonStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LatitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLatitude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LongitudeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongitude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UTM_XColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUTM_X
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UTM_YColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUTM_Y
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property UTM_ZoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUTM_Zone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PDOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PrecisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrecision
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CBI_DataRowChanging As CBI_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CBI_DataRowChanged As CBI_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CBI_DataRowDeleting As CBI_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CBI_DataRowDeleted As CBI_DataRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
