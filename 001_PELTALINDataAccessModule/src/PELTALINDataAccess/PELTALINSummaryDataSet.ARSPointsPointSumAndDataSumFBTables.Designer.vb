Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ARSPoints_PointSumDataTable
        Inherits Global.System.Data.TypedTableBase(Of ARSPoints_PointSumRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnNumTran As Global.System.Data.DataColumn
        
        Private columnNumPtsTran As Global.System.Data.DataColumn
        
        Private columnTransect As Global.System.Data.DataColumn
        
        Private columnPoint As Global.System.Data.DataColumn
        
        Private columnItem As Global.System.Data.DataColumn
        
        Private columnCount As Global.System.Data.DataColumn
        
        Private columnTopCanHt As Global.System.Data.DataColumn
        
        Private columnLowCan1Ht As Global.System.Data.DataColumn
        
        Private columnLowCan2Ht As Global.System.Data.DataColumn
        
        Private columnLowCan3Ht As Global.System.Data.DataColumn
        
        Private columnLowCan4Ht As Global.System.Data.DataColumn
        
        Private columnLowCan5Ht As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ARSPoints_PointSumRowChanging As ARSPoints_PointSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ARSPoints_PointSumRowChanged As ARSPoints_PointSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ARSPoints_PointSumRowDeleting As ARSPoints_PointSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event ARSPoints_PointSumRowDeleted As ARSPoints_PointSumRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddARSPoints_PointSumRow(ByVal row As ARSPoints_PointSumRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddARSPoints_PointSumRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal NumTran As Integer,  _
                    ByVal NumPtsTran As Integer,  _
                    ByVal Transect As Integer,  _
                    ByVal Point As Integer,  _
                    ByVal Item As String,  _
                    ByVal Count As Integer,  _
                    ByVal TopCanHt As Double,  _
                    ByVal LowCan1Ht As Double,  _
                    ByVal LowCan2Ht As Double,  _
                    ByVal LowCan3Ht As Double,  _
                    ByVal LowCan4Ht As Double,  _
                    ByVal LowCan5Ht As Double) As ARSPoints_PointSumRow
            Dim rowARSPoints_PointSumRow As ARSPoints_PointSumRow = CType(Me.NewRow,ARSPoints_PointSumRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, NumTran, NumPtsTran, Transect, Point, Item, Count, TopCanHt, LowCan1Ht, LowCan2Ht, LowCan3Ht, LowCan4Ht, LowCan5Ht}
            rowARSPoints_PointSumRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowARSPoints_PointSumRow)
            Return rowARSPoints_PointSumRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ARSPoints_PointSumDataTable = CType(MyBase.Clone,ARSPoints_PointSumDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ARSPoints_PointSumDataTable()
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
            Me.columnNumTran = MyBase.Columns("NumTran")
            Me.columnNumPtsTran = MyBase.Columns("NumPtsTran")
            Me.columnTransect = MyBase.Columns("Transect")
            Me.columnPoint = MyBase.Columns("Point")
            Me.columnItem = MyBase.Columns("Item")
            Me.columnCount = MyBase.Columns("Count")
            Me.columnTopCanHt = MyBase.Columns("TopCanHt")
            Me.columnLowCan1Ht = MyBase.Columns("LowCan1Ht")
            Me.columnLowCan2Ht = MyBase.Columns("LowCan2Ht")
            Me.columnLowCan3Ht = MyBase.Columns("LowCan3Ht")
            Me.columnLowCan4Ht = MyBase.Columns("LowCan4Ht")
            Me.columnLowCan5Ht = MyBase.Columns("LowCan5Ht")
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
            Me.columnNumTran = New Global.System.Data.DataColumn("NumTran", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumTran)
            Me.columnNumPtsTran = New Global.System.Data.DataColumn("NumPtsTran", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPtsTran)
            Me.columnTransect = New Global.System.Data.DataColumn("Transect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTransect)
            Me.columnPoint = New Global.System.Data.DataColumn("Point", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoint)
            Me.columnItem = New Global.System.Data.DataColumn("Item", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Item")
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "ItemColumn")
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnItem")
            Me.columnItem.ExtendedProperties.Add("Generator_UserColumnName", "Item")
            MyBase.Columns.Add(Me.columnItem)
            Me.columnCount = New Global.System.Data.DataColumn("Count", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount)
            Me.columnTopCanHt = New Global.System.Data.DataColumn("TopCanHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTopCanHt)
            Me.columnLowCan1Ht = New Global.System.Data.DataColumn("LowCan1Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCan1Ht)
            Me.columnLowCan2Ht = New Global.System.Data.DataColumn("LowCan2Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCan2Ht)
            Me.columnLowCan3Ht = New Global.System.Data.DataColumn("LowCan3Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCan3Ht)
            Me.columnLowCan4Ht = New Global.System.Data.DataColumn("LowCan4Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCan4Ht)
            Me.columnLowCan5Ht = New Global.System.Data.DataColumn("LowCan5Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLowCan5Ht)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
            Me.columnItem.MaxLength = 50
            Me.columnCount.Caption = "Cover"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewARSPoints_PointSumRow() As ARSPoints_PointSumRow
            Return CType(Me.NewRow,ARSPoints_PointSumRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ARSPoints_PointSumRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ARSPoints_PointSumRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ARSPoints_PointSumRowChangedEvent) Is Nothing) Then
                RaiseEvent ARSPoints_PointSumRowChanged(Me, New ARSPoints_PointSumRowChangeEvent(CType(e.Row,ARSPoints_PointSumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ARSPoints_PointSumRowChangingEvent) Is Nothing) Then
                RaiseEvent ARSPoints_PointSumRowChanging(Me, New ARSPoints_PointSumRowChangeEvent(CType(e.Row,ARSPoints_PointSumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ARSPoints_PointSumRowDeletedEvent) Is Nothing) Then
                RaiseEvent ARSPoints_PointSumRowDeleted(Me, New ARSPoints_PointSumRowChangeEvent(CType(e.Row,ARSPoints_PointSumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ARSPoints_PointSumRowDeletingEvent) Is Nothing) Then
                RaiseEvent ARSPoints_PointSumRowDeleting(Me, New ARSPoints_PointSumRowChangeEvent(CType(e.Row,ARSPoints_PointSumRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveARSPoints_PointSumRow(ByVal row As ARSPoints_PointSumRow)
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
            attribute2.FixedValue = "ARSPoints_PointSumDataTable"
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
    Partial Public Class DataSum_FBDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSum_FBRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnFireID As Global.System.Data.DataColumn
        
        Private columnFDate As Global.System.Data.DataColumn
        
        Private columnFTime As Global.System.Data.DataColumn
        
        Private columnFName As Global.System.Data.DataColumn
        
        Private columnRefId As Global.System.Data.DataColumn
        
        Private columnLocDesc As Global.System.Data.DataColumn
        
        Private columnLat As Global.System.Data.DataColumn
        
        Private columnLong As Global.System.Data.DataColumn
        
        Private columnUTMNorth As Global.System.Data.DataColumn
        
        Private columnUTMEast As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnUTMZone As Global.System.Data.DataColumn
        
        Private columnGPSErr As Global.System.Data.DataColumn
        
        Private columnGPSErrUnits As Global.System.Data.DataColumn
        
        Private columnFBFM As Global.System.Data.DataColumn
        
        Private columnFBFMCode As Global.System.Data.DataColumn
        
        Private columnPrimFireCarr As Global.System.Data.DataColumn
        
        Private columnFuelCont As Global.System.Data.DataColumn
        
        Private columnSlope As Global.System.Data.DataColumn
        
        Private columnAspect As Global.System.Data.DataColumn
        
        Private columnElev As Global.System.Data.DataColumn
        
        Private columnCanCov As Global.System.Data.DataColumn
        
        Private columnDaysRain As Global.System.Data.DataColumn
        
        Private columnPOI As Global.System.Data.DataColumn
        
        Private columnDryBulb As Global.System.Data.DataColumn
        
        Private columnWetBulb As Global.System.Data.DataColumn
        
        Private columnDewPoint As Global.System.Data.DataColumn
        
        Private columnRH As Global.System.Data.DataColumn
        
        Private columnWindDir As Global.System.Data.DataColumn
        
        Private columnWindSp As Global.System.Data.DataColumn
        
        Private columnGustSp As Global.System.Data.DataColumn
        
        Private columnStabIdx As Global.System.Data.DataColumn
        
        Private columnCloud As Global.System.Data.DataColumn
        
        Private columnFFShad As Global.System.Data.DataColumn
        
        Private columnW1Hr As Global.System.Data.DataColumn
        
        Private columnW10Hr As Global.System.Data.DataColumn
        
        Private columnW100Hr As Global.System.Data.DataColumn
        
        Private columnW1000HrSnd As Global.System.Data.DataColumn
        
        Private columnW1000HrRot As Global.System.Data.DataColumn
        
        Private columnLitter As Global.System.Data.DataColumn
        
        Private columnDuff As Global.System.Data.DataColumn
        
        Private columnSoil As Global.System.Data.DataColumn
        
        Private columnMoss As Global.System.Data.DataColumn
        
        Private columnMixedHerb As Global.System.Data.DataColumn
        
        Private columnLiveHerb As Global.System.Data.DataColumn
        
        Private columnDeadHerb As Global.System.Data.DataColumn
        
        Private columnPctDdHerbCov As Global.System.Data.DataColumn
        
        Private columnMixedShrub As Global.System.Data.DataColumn
        
        Private columnLiveShrub As Global.System.Data.DataColumn
        
        Private columnDeadShrub As Global.System.Data.DataColumn
        
        Private columnMixedCrown As Global.System.Data.DataColumn
        
        Private columnLiveCrown As Global.System.Data.DataColumn
        
        Private columnDeadCrown As Global.System.Data.DataColumn
        
        Private columnFireType As Global.System.Data.DataColumn
        
        Private columnFireAct As Global.System.Data.DataColumn
        
        Private columnSRate As Global.System.Data.DataColumn
        
        Private columnFireSprAz As Global.System.Data.DataColumn
        
        Private columnFLength As Global.System.Data.DataColumn
        
        Private columnFlameHt As Global.System.Data.DataColumn
        
        Private columnFDepth As Global.System.Data.DataColumn
        
        Private columnSpot As Global.System.Data.DataColumn
        
        Private columnSpotMin As Global.System.Data.DataColumn
        
        Private columnSpotMax As Global.System.Data.DataColumn
        
        Private columnPlume As Global.System.Data.DataColumn
        
        Private columnPlumeAz As Global.System.Data.DataColumn
        
        Private columnPlumeHt As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnUV1 As Global.System.Data.DataColumn
        
        Private columnUV2 As Global.System.Data.DataColumn
        
        Private columnUV3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataSum_FB"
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
        
    End Class
    
End Class
End Namespace
