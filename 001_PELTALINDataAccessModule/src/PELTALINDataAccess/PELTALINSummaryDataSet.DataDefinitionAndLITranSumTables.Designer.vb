Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataDefinitionDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataDefinitionRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataDefinitionRowDeleted As DataDefinitionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddDataDefinitionRow(ByVal row As DataDefinitionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddDataDefinitionRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal DefaultMonStatus As String,  _
                    ByVal SampleEventYear As Integer,  _
                    ByVal SampleEvent_GUID As System.Guid,  _
                    ByVal SampleEventDate As Date,  _
                    ByVal Visited As Boolean,  _
                    ByVal Purpose As String,  _
                    ByVal LocatedBy As String,  _
                    ByVal Type As String,  _
                    ByVal Latitude As Double,  _
                    ByVal Longitude As Double,  _
                    ByVal UTM_X As Double,  _
                    ByVal UTM_Y As Double,  _
                    ByVal UTM_Zone As String,  _
                    ByVal Datum As String,  _
                    ByVal PDOP As Double,  _
                    ByVal Precision As Double,  _
                    ByVal DateIn As Date,  _
                    ByVal DateOut As Date,  _
                    ByVal Elevation As Double,  _
                    ByVal ElevationUnits As String,  _
                    ByVal Azimuth As Double,  _
                    ByVal Aspect As Double,  _
                    ByVal SlopeHill As Double,  _
                    ByVal SlopeTransect As Double,  _
                    ByVal StartPoint As String,  _
                    ByVal Directions As String,  _
                    ByVal FutureVisit As Date,  _
                    ByVal Comments As String,  _
                    ByVal MetaData As String,  _
                    ByVal UV1 As String,  _
                    ByVal UV2 As String,  _
                    ByVal UV3 As String,  _
                    ByVal UV4 As String,  _
                    ByVal UV5 As String,  _
                    ByVal UV6 As String,  _
                    ByVal UV7 As String,  _
                    ByVal UV8 As String,  _
                    ByVal Trees As Integer,  _
                    ByVal Saplings As Integer,  _
                    ByVal Seedlings As Integer) As DataDefinitionRow
            Dim rowDataDefinitionRow As DataDefinitionRow = CType(Me.NewRow,DataDefinitionRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, DefaultMonStatus, SampleEventYear, SampleEvent_GUID, SampleEventDate, Visited, Purpose, LocatedBy, Type, Latitude, Longitude, UTM_X, UTM_Y, UTM_Zone, Datum, PDOP, Precision, DateIn, DateOut, Elevation, ElevationUnits, Azimuth, Aspect, SlopeHill, SlopeTransect, StartPoint, Directions, FutureVisit, Comments, MetaData, UV1, UV2, UV3, UV4, UV5, UV6, UV7, UV8, Trees, Saplings, Seedlings}
            rowDataDefinitionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDataDefinitionRow)
            Return rowDataDefinitionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataDefinitionDataTable = CType(MyBase.Clone,DataDefinitionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataDefinitionDataTable()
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
            Me.columnDefaultMonStatus = MyBase.Columns("DefaultMonStatus")
            Me.columnSampleEventYear = MyBase.Columns("SampleEventYear")
            Me.columnSampleEvent_GUID = MyBase.Columns("SampleEvent_GUID")
            Me.columnSampleEventDate = MyBase.Columns("SampleEventDate")
            Me.columnVisited = MyBase.Columns("Visited")
            Me.columnPurpose = MyBase.Columns("Purpose")
            Me.columnLocatedBy = MyBase.Columns("LocatedBy")
            Me.columnType = MyBase.Columns("Type")
            Me.columnLatitude = MyBase.Columns("Latitude")
            Me.columnLongitude = MyBase.Columns("Longitude")
            Me.columnUTM_X = MyBase.Columns("UTM_X")
            Me.columnUTM_Y = MyBase.Columns("UTM_Y")
            Me.columnUTM_Zone = MyBase.Columns("UTM_Zone")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnPDOP = MyBase.Columns("PDOP")
            Me.columnPrecision = MyBase.Columns("Precision")
            Me.columnDateIn = MyBase.Columns("DateIn")
            Me.columnDateOut = MyBase.Columns("DateOut")
            Me.columnElevation = MyBase.Columns("Elevation")
            Me.columnElevationUnits = MyBase.Columns("ElevationUnits")
            Me.columnAzimuth = MyBase.Columns("Azimuth")
            Me.columnAspect = MyBase.Columns("Aspect")
            Me.columnSlopeHill = MyBase.Columns("SlopeHill")
            Me.columnSlopeTransect = MyBase.Columns("SlopeTransect")
            Me.columnStartPoint = MyBase.Columns("StartPoint")
            Me.columnDirections = MyBase.Columns("Directions")
            Me.columnFutureVisit = MyBase.Columns("FutureVisit")
            Me.columnComments = MyBase.Columns("Comments")
            Me.columnMetaData = MyBase.Columns("MetaData")
            Me.columnUV1 = MyBase.Columns("UV1")
            Me.columnUV2 = MyBase.Columns("UV2")
            Me.columnUV3 = MyBase.Columns("UV3")
            Me.columnUV4 = MyBase.Columns("UV4")
            Me.columnUV5 = MyBase.Columns("UV5")
            Me.columnUV6 = MyBase.Columns("UV6")
            Me.columnUV7 = MyBase.Columns("UV7")
            Me.columnUV8 = MyBase.Columns("UV8")
            Me.columnTrees = MyBase.Columns("Trees")
            Me.columnSaplings = MyBase.Columns("Saplings")
            Me.columnSeedlings = MyBase.Columns("Seedlings")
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
            Me.columnMacroplot_GUID = New Global.System.Data.DataColumn("Macroplot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroplot_GUID)
            Me.columnMacroplot = New Global.System.Data.DataColumn("Macroplot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroplot)
            Me.columnMonStatusOrd = New Global.System.Data.DataColumn("MonStatusOrd", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatusOrd)
            Me.columnMonStatus = New Global.System.Data.DataColumn("MonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatus)
            Me.columnDefaultMonStatus = New Global.System.Data.DataColumn("DefaultMonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultMonStatus)
            Me.columnSampleEventYear = New Global.System.Data.DataColumn("SampleEventYear", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEventYear)
            Me.columnSampleEvent_GUID = New Global.System.Data.DataColumn("SampleEvent_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_GUID)
            Me.columnSampleEventDate = New Global.System.Data.DataColumn("SampleEventDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEventDate)
            Me.columnVisited = New Global.System.Data.DataColumn("Visited", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVisited)
            Me.columnPurpose = New Global.System.Data.DataColumn("Purpose", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPurpose)
            Me.columnLocatedBy = New Global.System.Data.DataColumn("LocatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocatedBy)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnLatitude = New Global.System.Data.DataColumn("Latitude", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitude)
            Me.columnLongitude = New Global.System.Data.DataColumn("Longitude", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitude)
            Me.columnUTM_X = New Global.System.Data.DataColumn("UTM_X", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTM_X)
            Me.columnUTM_Y = New Global.System.Data.DataColumn("UTM_Y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTM_Y)
            Me.columnUTM_Zone = New Global.System.Data.DataColumn("UTM_Zone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUTM_Zone)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnPDOP = New Global.System.Data.DataColumn("PDOP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDOP)
            Me.columnPrecision = New Global.System.Data.DataColumn("Precision", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrecision)
            Me.columnDateIn = New Global.System.Data.DataColumn("DateIn", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateIn)
            Me.columnDateOut = New Global.System.Data.DataColumn("DateOut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateOut)
            Me.columnElevation = New Global.System.Data.DataColumn("Elevation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevation)
            Me.columnElevationUnits = New Global.System.Data.DataColumn("ElevationUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevationUnits)
            Me.columnAzimuth = New Global.System.Data.DataColumn("Azimuth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAzimuth)
            Me.columnAspect = New Global.System.Data.DataColumn("Aspect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAspect)
            Me.columnSlopeHill = New Global.System.Data.DataColumn("SlopeHill", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlopeHill)
            Me.columnSlopeTransect = New Global.System.Data.DataColumn("SlopeTransect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlopeTransect)
            Me.columnStartPoint = New Global.System.Data.DataColumn("StartPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartPoint)
            Me.columnDirections = New Global.System.Data.DataColumn("Directions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDirections)
            Me.columnFutureVisit = New Global.System.Data.DataColumn("FutureVisit", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFutureVisit)
            Me.columnComments = New Global.System.Data.DataColumn("Comments", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComments)
            Me.columnMetaData = New Global.System.Data.DataColumn("MetaData", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData)
            Me.columnUV1 = New Global.System.Data.DataColumn("UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV1)
            Me.columnUV2 = New Global.System.Data.DataColumn("UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV2)
            Me.columnUV3 = New Global.System.Data.DataColumn("UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV3)
            Me.columnUV4 = New Global.System.Data.DataColumn("UV4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV4)
            Me.columnUV5 = New Global.System.Data.DataColumn("UV5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV5)
            Me.columnUV6 = New Global.System.Data.DataColumn("UV6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV6)
            Me.columnUV7 = New Global.System.Data.DataColumn("UV7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV7)
            Me.columnUV8 = New Global.System.Data.DataColumn("UV8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUV8)
            Me.columnTrees = New Global.System.Data.DataColumn("Trees", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrees)
            Me.columnSaplings = New Global.System.Data.DataColumn("Saplings", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaplings)
            Me.columnSeedlings = New Global.System.Data.DataColumn("Seedlings", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeedlings)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
            Me.columnDefaultMonStatus.MaxLength = 150
            Me.columnSampleEvent_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataDefinitionRow() As DataDefinitionRow
            Return CType(Me.NewRow,DataDefinitionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataDefinitionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataDefinitionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataDefinitionRowChangedEvent) Is Nothing) Then
                RaiseEvent DataDefinitionRowChanged(Me, New DataDefinitionRowChangeEvent(CType(e.Row,DataDefinitionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataDefinitionRowChangingEvent) Is Nothing) Then
                RaiseEvent DataDefinitionRowChanging(Me, New DataDefinitionRowChangeEvent(CType(e.Row,DataDefinitionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataDefinitionRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataDefinitionRowDeleted(Me, New DataDefinitionRowChangeEvent(CType(e.Row,DataDefinitionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataDefinitionRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataDefinitionRowDeleting(Me, New DataDefinitionRowChangeEvent(CType(e.Row,DataDefinitionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataDefinitionRow(ByVal row As DataDefinitionRow)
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
            attribute2.FixedValue = "DataDefinitionDataTable"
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
    Partial Public Class LI_TranSumDataTable
        Inherits Global.System.Data.TypedTableBase(Of LI_TranSumRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnNumTran As Global.System.Data.DataColumn
        
        Private columnSubFrac As Global.System.Data.DataColumn
        
        Private columnTransectLen As Global.System.Data.DataColumn
        
        Private columnTransect As Global.System.Data.DataColumn
        
        Private columnSpp_GUID As Global.System.Data.DataColumn
        
        Private columnItem As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnSizeCl As Global.System.Data.DataColumn
        
        Private columnAgeCl As Global.System.Data.DataColumn
        
        Private columnTypeCov As Global.System.Data.DataColumn
        
        Private columnCover As Global.System.Data.DataColumn
        
        Private columnHeight As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LI_TranSum"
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
        Public ReadOnly Property NumTranColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumTran
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SubFracColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubFrac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TransectLenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransectLen
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event LI_TranSumRowChanging As LI_TranSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event LI_TranSumRowChanged As LI_TranSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event LI_TranSumRowDeleting As LI_TranSumRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event LI_TranSumRowDeleted As LI_TranSumRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
