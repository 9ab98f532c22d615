Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FLDuffLitt_DataDataTable
        Inherits Global.System.Data.TypedTableBase(Of FLDuffLitt_DataRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnNumTran As Global.System.Data.DataColumn
        
        Private columnTransect As Global.System.Data.DataColumn
        
        Private columnSampLoc As Global.System.Data.DataColumn
        
        Private columnLittDep As Global.System.Data.DataColumn
        
        Private columnDuffDep As Global.System.Data.DataColumn
        
        Private columnFuelBedDep As Global.System.Data.DataColumn
        
        Private columnDLFuConSt As Global.System.Data.DataColumn
        
        Private columnLittBD As Global.System.Data.DataColumn
        
        Private columnDuffBD As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property TransectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property SampLocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampLoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LittDepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLittDep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DuffDepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDuffDep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property FuelBedDepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFuelBedDep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DLFuConStColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDLFuConSt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LittBDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLittBD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DuffBDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDuffBD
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FLDuffLitt_DataRow
            Get
                Return CType(Me.Rows(index),FLDuffLitt_DataRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FLDuffLitt_DataRowChanging As FLDuffLitt_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FLDuffLitt_DataRowChanged As FLDuffLitt_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FLDuffLitt_DataRowDeleting As FLDuffLitt_DataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FLDuffLitt_DataRowDeleted As FLDuffLitt_DataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddFLDuffLitt_DataRow(ByVal row As FLDuffLitt_DataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddFLDuffLitt_DataRow( _
                    ByVal Strata As String,  _
                    ByVal PlotCount As Integer,  _
                    ByVal RegUnit As String,  _
                    ByVal ProjUnit As String,  _
                    ByVal Macroplot_GUID As System.Guid,  _
                    ByVal Macroplot As String,  _
                    ByVal MonStatusOrd As Integer,  _
                    ByVal MonStatus As String,  _
                    ByVal NumTran As Integer,  _
                    ByVal Transect As Integer,  _
                    ByVal SampLoc As Double,  _
                    ByVal LittDep As Double,  _
                    ByVal DuffDep As Double,  _
                    ByVal FuelBedDep As Double,  _
                    ByVal DLFuConSt As String,  _
                    ByVal LittBD As Double,  _
                    ByVal DuffBD As Double) As FLDuffLitt_DataRow
            Dim rowFLDuffLitt_DataRow As FLDuffLitt_DataRow = CType(Me.NewRow,FLDuffLitt_DataRow)
            Dim columnValuesArray() As Object = New Object() {Strata, PlotCount, RegUnit, ProjUnit, Macroplot_GUID, Macroplot, MonStatusOrd, MonStatus, NumTran, Transect, SampLoc, LittDep, DuffDep, FuelBedDep, DLFuConSt, LittBD, DuffBD}
            rowFLDuffLitt_DataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFLDuffLitt_DataRow)
            Return rowFLDuffLitt_DataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FLDuffLitt_DataDataTable = CType(MyBase.Clone,FLDuffLitt_DataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FLDuffLitt_DataDataTable()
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
            Me.columnTransect = MyBase.Columns("Transect")
            Me.columnSampLoc = MyBase.Columns("SampLoc")
            Me.columnLittDep = MyBase.Columns("LittDep")
            Me.columnDuffDep = MyBase.Columns("DuffDep")
            Me.columnFuelBedDep = MyBase.Columns("FuelBedDep")
            Me.columnDLFuConSt = MyBase.Columns("DLFuConSt")
            Me.columnLittBD = MyBase.Columns("LittBD")
            Me.columnDuffBD = MyBase.Columns("DuffBD")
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
            Me.columnTransect = New Global.System.Data.DataColumn("Transect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTransect)
            Me.columnSampLoc = New Global.System.Data.DataColumn("SampLoc", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampLoc)
            Me.columnLittDep = New Global.System.Data.DataColumn("LittDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLittDep)
            Me.columnDuffDep = New Global.System.Data.DataColumn("DuffDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffDep)
            Me.columnFuelBedDep = New Global.System.Data.DataColumn("FuelBedDep", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuelBedDep)
            Me.columnDLFuConSt = New Global.System.Data.DataColumn("DLFuConSt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDLFuConSt)
            Me.columnLittBD = New Global.System.Data.DataColumn("LittBD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLittBD)
            Me.columnDuffBD = New Global.System.Data.DataColumn("DuffBD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuffBD)
            Me.columnStrata.MaxLength = 255
            Me.columnRegUnit.MaxLength = 50
            Me.columnProjUnit.MaxLength = 50
            Me.columnMacroplot.MaxLength = 50
            Me.columnMonStatus.MaxLength = 150
            Me.columnDLFuConSt.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFLDuffLitt_DataRow() As FLDuffLitt_DataRow
            Return CType(Me.NewRow,FLDuffLitt_DataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FLDuffLitt_DataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FLDuffLitt_DataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FLDuffLitt_DataRowChangedEvent) Is Nothing) Then
                RaiseEvent FLDuffLitt_DataRowChanged(Me, New FLDuffLitt_DataRowChangeEvent(CType(e.Row,FLDuffLitt_DataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FLDuffLitt_DataRowChangingEvent) Is Nothing) Then
                RaiseEvent FLDuffLitt_DataRowChanging(Me, New FLDuffLitt_DataRowChangeEvent(CType(e.Row,FLDuffLitt_DataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FLDuffLitt_DataRowDeletedEvent) Is Nothing) Then
                RaiseEvent FLDuffLitt_DataRowDeleted(Me, New FLDuffLitt_DataRowChangeEvent(CType(e.Row,FLDuffLitt_DataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FLDuffLitt_DataRowDeletingEvent) Is Nothing) Then
                RaiseEvent FLDuffLitt_DataRowDeleting(Me, New FLDuffLitt_DataRowChangeEvent(CType(e.Row,FLDuffLitt_DataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveFLDuffLitt_DataRow(ByVal row As FLDuffLitt_DataRow)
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
            attribute2.FixedValue = "FLDuffLitt_DataDataTable"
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
    Partial Public Class DataSumFL_TempDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumFL_TempRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnPlotCountFine As Global.System.Data.DataColumn
        
        Private columnPlotCountCoarse As Global.System.Data.DataColumn
        
        Private columnPlotCountDuffLitt As Global.System.Data.DataColumn
        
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
        
    End Class
    
End Class
End Namespace
