Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_TreeDataTable
        Inherits Global.System.Data.TypedTableBase(Of FVS_TreeRow)
        
        Private columnStand_CN As Global.System.Data.DataColumn
        
        Private columnStand_ID As Global.System.Data.DataColumn
        
        Private columnStandPlot_CN As Global.System.Data.DataColumn
        
        Private columnStandPlot_ID As Global.System.Data.DataColumn
        
        Private columnPlot_ID As Global.System.Data.DataColumn
        
        Private columnSampleEventDate As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnDefaultMonStatus As Global.System.Data.DataColumn
        
        Private columnTree_ID As Global.System.Data.DataColumn
        
        Private columnTree_Count As Global.System.Data.DataColumn
        
        Private columnHistory As Global.System.Data.DataColumn
        
        Private columnSpecies As Global.System.Data.DataColumn
        
        Private columnSciName As Global.System.Data.DataColumn
        
        Private columnDBH As Global.System.Data.DataColumn
        
        Private columnDG As Global.System.Data.DataColumn
        
        Private columnHt As Global.System.Data.DataColumn
        
        Private columnHtG As Global.System.Data.DataColumn
        
        Private columnHtTopK As Global.System.Data.DataColumn
        
        Private columnCrRatio As Global.System.Data.DataColumn
        
        Private columnCrwnCl As Global.System.Data.DataColumn
        
        Private columnLiCrBHt As Global.System.Data.DataColumn
        
        Private columnDamage1 As Global.System.Data.DataColumn
        
        Private columnSeverity1 As Global.System.Data.DataColumn
        
        Private columnDamage2 As Global.System.Data.DataColumn
        
        Private columnSeverity2 As Global.System.Data.DataColumn
        
        Private columnDamage3 As Global.System.Data.DataColumn
        
        Private columnSeverity3 As Global.System.Data.DataColumn
        
        Private columnTreeValue As Global.System.Data.DataColumn
        
        Private columnPrescription As Global.System.Data.DataColumn
        
        Private columnAge As Global.System.Data.DataColumn
        
        Private columnSlope As Global.System.Data.DataColumn
        
        Private columnAspect As Global.System.Data.DataColumn
        
        Private columnPV_Code As Global.System.Data.DataColumn
        
        Private columnTopoCode As Global.System.Data.DataColumn
        
        Private columnSitePrep As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SlopeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSlope
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property AspectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAspect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PV_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPV_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TopoCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTopoCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SitePrepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSitePrep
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FVS_TreeRow
            Get
                Return CType(Me.Rows(index),FVS_TreeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_TreeRowChanging As FVS_TreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_TreeRowChanged As FVS_TreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_TreeRowDeleting As FVS_TreeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_TreeRowDeleted As FVS_TreeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddFVS_TreeRow(ByVal row As FVS_TreeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddFVS_TreeRow( _
                    ByVal Stand_CN As String,  _
                    ByVal Stand_ID As String,  _
                    ByVal StandPlot_CN As String,  _
                    ByVal StandPlot_ID As String,  _
                    ByVal Plot_ID As Integer,  _
                    ByVal SampleEventDate As Date,  _
                    ByVal MonStatus As String,  _
                    ByVal DefaultMonStatus As String,  _
                    ByVal Tree_ID As Integer,  _
                    ByVal Tree_Count As Double,  _
                    ByVal History As Integer,  _
                    ByVal Species As String,  _
                    ByVal SciName As String,  _
                    ByVal DBH As Double,  _
                    ByVal DG As Double,  _
                    ByVal Ht As Double,  _
                    ByVal HtG As Double,  _
                    ByVal HtTopK As Double,  _
                    ByVal CrRatio As Integer,  _
                    ByVal CrwnCl As String,  _
                    ByVal LiCrBHt As Double,  _
                    ByVal Damage1 As Integer,  _
                    ByVal Severity1 As Integer,  _
                    ByVal Damage2 As Integer,  _
                    ByVal Severity2 As Integer,  _
                    ByVal Damage3 As Integer,  _
                    ByVal Severity3 As Integer,  _
                    ByVal TreeValue As Integer,  _
                    ByVal Prescription As Integer,  _
                    ByVal Age As Double,  _
                    ByVal Slope As Integer,  _
                    ByVal Aspect As Integer,  _
                    ByVal PV_Code As Integer,  _
                    ByVal TopoCode As Integer,  _
                    ByVal SitePrep As Integer) As FVS_TreeRow
            Dim rowFVS_TreeRow As FVS_TreeRow = CType(Me.NewRow,FVS_TreeRow)
            Dim columnValuesArray() As Object = New Object() {Stand_CN, Stand_ID, StandPlot_CN, StandPlot_ID, Plot_ID, SampleEventDate, MonStatus, DefaultMonStatus, Tree_ID, Tree_Count, History, Species, SciName, DBH, DG, Ht, HtG, HtTopK, CrRatio, CrwnCl, LiCrBHt, Damage1, Severity1, Damage2, Severity2, Damage3, Severity3, TreeValue, Prescription, Age, Slope, Aspect, PV_Code, TopoCode, SitePrep}
            rowFVS_TreeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFVS_TreeRow)
            Return rowFVS_TreeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FVS_TreeDataTable = CType(MyBase.Clone,FVS_TreeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FVS_TreeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStand_CN = MyBase.Columns("Stand_CN")
            Me.columnStand_ID = MyBase.Columns("Stand_ID")
            Me.columnStandPlot_CN = MyBase.Columns("StandPlot_CN")
            Me.columnStandPlot_ID = MyBase.Columns("StandPlot_ID")
            Me.columnPlot_ID = MyBase.Columns("Plot_ID")
            Me.columnSampleEventDate = MyBase.Columns("SampleEventDate")
            Me.columnMonStatus = MyBase.Columns("MonStatus")
            Me.columnDefaultMonStatus = MyBase.Columns("DefaultMonStatus")
            Me.columnTree_ID = MyBase.Columns("Tree_ID")
            Me.columnTree_Count = MyBase.Columns("Tree_Count")
            Me.columnHistory = MyBase.Columns("History")
            Me.columnSpecies = MyBase.Columns("Species")
            Me.columnSciName = MyBase.Columns("SciName")
            Me.columnDBH = MyBase.Columns("DBH")
            Me.columnDG = MyBase.Columns("DG")
            Me.columnHt = MyBase.Columns("Ht")
            Me.columnHtG = MyBase.Columns("HtG")
            Me.columnHtTopK = MyBase.Columns("HtTopK")
            Me.columnCrRatio = MyBase.Columns("CrRatio")
            Me.columnCrwnCl = MyBase.Columns("CrwnCl")
            Me.columnLiCrBHt = MyBase.Columns("LiCrBHt")
            Me.columnDamage1 = MyBase.Columns("Damage1")
            Me.columnSeverity1 = MyBase.Columns("Severity1")
            Me.columnDamage2 = MyBase.Columns("Damage2")
            Me.columnSeverity2 = MyBase.Columns("Severity2")
            Me.columnDamage3 = MyBase.Columns("Damage3")
            Me.columnSeverity3 = MyBase.Columns("Severity3")
            Me.columnTreeValue = MyBase.Columns("TreeValue")
            Me.columnPrescription = MyBase.Columns("Prescription")
            Me.columnAge = MyBase.Columns("Age")
            Me.columnSlope = MyBase.Columns("Slope")
            Me.columnAspect = MyBase.Columns("Aspect")
            Me.columnPV_Code = MyBase.Columns("PV_Code")
            Me.columnTopoCode = MyBase.Columns("TopoCode")
            Me.columnSitePrep = MyBase.Columns("SitePrep")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStand_CN = New Global.System.Data.DataColumn("Stand_CN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStand_CN)
            Me.columnStand_ID = New Global.System.Data.DataColumn("Stand_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStand_ID)
            Me.columnStandPlot_CN = New Global.System.Data.DataColumn("StandPlot_CN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandPlot_CN)
            Me.columnStandPlot_ID = New Global.System.Data.DataColumn("StandPlot_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandPlot_ID)
            Me.columnPlot_ID = New Global.System.Data.DataColumn("Plot_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlot_ID)
            Me.columnSampleEventDate = New Global.System.Data.DataColumn("SampleEventDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEventDate)
            Me.columnMonStatus = New Global.System.Data.DataColumn("MonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonStatus)
            Me.columnDefaultMonStatus = New Global.System.Data.DataColumn("DefaultMonStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultMonStatus)
            Me.columnTree_ID = New Global.System.Data.DataColumn("Tree_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTree_ID)
            Me.columnTree_Count = New Global.System.Data.DataColumn("Tree_Count", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTree_Count)
            Me.columnHistory = New Global.System.Data.DataColumn("History", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistory)
            Me.columnSpecies = New Global.System.Data.DataColumn("Species", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpecies)
            Me.columnSciName = New Global.System.Data.DataColumn("SciName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSciName)
            Me.columnDBH = New Global.System.Data.DataColumn("DBH", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBH)
            Me.columnDG = New Global.System.Data.DataColumn("DG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDG)
            Me.columnHt = New Global.System.Data.DataColumn("Ht", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHt)
            Me.columnHtG = New Global.System.Data.DataColumn("HtG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHtG)
            Me.columnHtTopK = New Global.System.Data.DataColumn("HtTopK", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHtTopK)
            Me.columnCrRatio = New Global.System.Data.DataColumn("CrRatio", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrRatio)
            Me.columnCrwnCl = New Global.System.Data.DataColumn("CrwnCl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCrwnCl)
            Me.columnLiCrBHt = New Global.System.Data.DataColumn("LiCrBHt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiCrBHt)
            Me.columnDamage1 = New Global.System.Data.DataColumn("Damage1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDamage1)
            Me.columnSeverity1 = New Global.System.Data.DataColumn("Severity1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeverity1)
            Me.columnDamage2 = New Global.System.Data.DataColumn("Damage2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDamage2)
            Me.columnSeverity2 = New Global.System.Data.DataColumn("Severity2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeverity2)
            Me.columnDamage3 = New Global.System.Data.DataColumn("Damage3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDamage3)
            Me.columnSeverity3 = New Global.System.Data.DataColumn("Severity3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeverity3)
            Me.columnTreeValue = New Global.System.Data.DataColumn("TreeValue", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTreeValue)
            Me.columnPrescription = New Global.System.Data.DataColumn("Prescription", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrescription)
            Me.columnAge = New Global.System.Data.DataColumn("Age", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAge)
            Me.columnSlope = New Global.System.Data.DataColumn("Slope", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlope)
            Me.columnAspect = New Global.System.Data.DataColumn("Aspect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAspect)
            Me.columnPV_Code = New Global.System.Data.DataColumn("PV_Code", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPV_Code)
            Me.columnTopoCode = New Global.System.Data.DataColumn("TopoCode", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTopoCode)
            Me.columnSitePrep = New Global.System.Data.DataColumn("SitePrep", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSitePrep)
            Me.columnStand_CN.MaxLength = 50
            Me.columnStand_ID.MaxLength = 50
            Me.columnStandPlot_CN.MaxLength = 50
            Me.columnStandPlot_ID.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
            Me.columnDefaultMonStatus.MaxLength = 150
            Me.columnSpecies.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFVS_TreeRow() As FVS_TreeRow
            Return CType(Me.NewRow,FVS_TreeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FVS_TreeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FVS_TreeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FVS_TreeRowChangedEvent) Is Nothing) Then
                RaiseEvent FVS_TreeRowChanged(Me, New FVS_TreeRowChangeEvent(CType(e.Row,FVS_TreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FVS_TreeRowChangingEvent) Is Nothing) Then
                RaiseEvent FVS_TreeRowChanging(Me, New FVS_TreeRowChangeEvent(CType(e.Row,FVS_TreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FVS_TreeRowDeletedEvent) Is Nothing) Then
                RaiseEvent FVS_TreeRowDeleted(Me, New FVS_TreeRowChangeEvent(CType(e.Row,FVS_TreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FVS_TreeRowDeletingEvent) Is Nothing) Then
                RaiseEvent FVS_TreeRowDeleting(Me, New FVS_TreeRowChangeEvent(CType(e.Row,FVS_TreeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveFVS_TreeRow(ByVal row As FVS_TreeRow)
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
            attribute2.FixedValue = "FVS_TreeDataTable"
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
