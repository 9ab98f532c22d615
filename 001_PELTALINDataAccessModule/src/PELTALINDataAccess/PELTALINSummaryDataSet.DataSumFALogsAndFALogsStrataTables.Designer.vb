Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumFA_LogsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumFA_LogsRow)
        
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
            Me.columnThHr = New Global.System.Data.DataColumn("ThHr", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHr)
            Me.columnThSound = New Global.System.Data.DataColumn("ThSound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThSound)
            Me.columnThRotten = New Global.System.Data.DataColumn("ThRotten", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThRotten)
            Me.columnThHrDc1Sz1 = New Global.System.Data.DataColumn("ThHrDc1Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc1Sz1)
            Me.columnThHrDc1Sz2 = New Global.System.Data.DataColumn("ThHrDc1Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc1Sz2)
            Me.columnThHrDc1Sz3 = New Global.System.Data.DataColumn("ThHrDc1Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc1Sz3)
            Me.columnThHrDc1Sz4 = New Global.System.Data.DataColumn("ThHrDc1Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc1Sz4)
            Me.columnThHrDc1Sz5 = New Global.System.Data.DataColumn("ThHrDc1Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc1Sz5)
            Me.columnThHrDc2Sz1 = New Global.System.Data.DataColumn("ThHrDc2Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc2Sz1)
            Me.columnThHrDc2Sz2 = New Global.System.Data.DataColumn("ThHrDc2Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc2Sz2)
            Me.columnThHrDc2Sz3 = New Global.System.Data.DataColumn("ThHrDc2Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc2Sz3)
            Me.columnThHrDc2Sz4 = New Global.System.Data.DataColumn("ThHrDc2Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc2Sz4)
            Me.columnThHrDc2Sz5 = New Global.System.Data.DataColumn("ThHrDc2Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc2Sz5)
            Me.columnThHrDc3Sz1 = New Global.System.Data.DataColumn("ThHrDc3Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc3Sz1)
            Me.columnThHrDc3Sz2 = New Global.System.Data.DataColumn("ThHrDc3Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc3Sz2)
            Me.columnThHrDc3Sz3 = New Global.System.Data.DataColumn("ThHrDc3Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc3Sz3)
            Me.columnThHrDc3Sz4 = New Global.System.Data.DataColumn("ThHrDc3Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc3Sz4)
            Me.columnThHrDc3Sz5 = New Global.System.Data.DataColumn("ThHrDc3Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc3Sz5)
            Me.columnThHrDc4Sz1 = New Global.System.Data.DataColumn("ThHrDc4Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc4Sz1)
            Me.columnThHrDc4Sz2 = New Global.System.Data.DataColumn("ThHrDc4Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc4Sz2)
            Me.columnThHrDc4Sz3 = New Global.System.Data.DataColumn("ThHrDc4Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc4Sz3)
            Me.columnThHrDc4Sz4 = New Global.System.Data.DataColumn("ThHrDc4Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc4Sz4)
            Me.columnThHrDc4Sz5 = New Global.System.Data.DataColumn("ThHrDc4Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc4Sz5)
            Me.columnThHrDc5Sz1 = New Global.System.Data.DataColumn("ThHrDc5Sz1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc5Sz1)
            Me.columnThHrDc5Sz2 = New Global.System.Data.DataColumn("ThHrDc5Sz2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc5Sz2)
            Me.columnThHrDc5Sz3 = New Global.System.Data.DataColumn("ThHrDc5Sz3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc5Sz3)
            Me.columnThHrDc5Sz4 = New Global.System.Data.DataColumn("ThHrDc5Sz4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc5Sz4)
            Me.columnThHrDc5Sz5 = New Global.System.Data.DataColumn("ThHrDc5Sz5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThHrDc5Sz5)
            Me.columnFuel_3_6_H = New Global.System.Data.DataColumn("Fuel_3_6_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_3_6_H)
            Me.columnFuel_6_12_H = New Global.System.Data.DataColumn("Fuel_6_12_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_6_12_H)
            Me.columnFuel_12_20_H = New Global.System.Data.DataColumn("Fuel_12_20_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_12_20_H)
            Me.columnFuel_20_35_H = New Global.System.Data.DataColumn("Fuel_20_35_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_20_35_H)
            Me.columnFuel_35_50_H = New Global.System.Data.DataColumn("Fuel_35_50_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_35_50_H)
            Me.columnFuel_gt_50_H = New Global.System.Data.DataColumn("Fuel_gt_50_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_gt_50_H)
            Me.columnFuel_3_6_S = New Global.System.Data.DataColumn("Fuel_3_6_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_3_6_S)
            Me.columnFuel_6_12_S = New Global.System.Data.DataColumn("Fuel_6_12_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_6_12_S)
            Me.columnFuel_12_20_S = New Global.System.Data.DataColumn("Fuel_12_20_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_12_20_S)
            Me.columnFuel_20_35_S = New Global.System.Data.DataColumn("Fuel_20_35_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_20_35_S)
            Me.columnFuel_35_50_S = New Global.System.Data.DataColumn("Fuel_35_50_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_35_50_S)
            Me.columnFuel_gt_50_S = New Global.System.Data.DataColumn("Fuel_gt_50_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_gt_50_S)
            Me.columnVol = New Global.System.Data.DataColumn("Vol", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVol)
            Me.columnVolSound = New Global.System.Data.DataColumn("VolSound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolSound)
            Me.columnVolRotten = New Global.System.Data.DataColumn("VolRotten", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolRotten)
            Me.columnCount = New Global.System.Data.DataColumn("Count", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCount)
            Me.columnCountSound = New Global.System.Data.DataColumn("CountSound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountSound)
            Me.columnCountRotten = New Global.System.Data.DataColumn("CountRotten", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCountRotten)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewDataSumFA_LogsRow() As DataSumFA_LogsRow
            Return CType(Me.NewRow,DataSumFA_LogsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataSumFA_LogsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataSumFA_LogsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataSumFA_LogsRowChangedEvent) Is Nothing) Then
                RaiseEvent DataSumFA_LogsRowChanged(Me, New DataSumFA_LogsRowChangeEvent(CType(e.Row,DataSumFA_LogsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataSumFA_LogsRowChangingEvent) Is Nothing) Then
                RaiseEvent DataSumFA_LogsRowChanging(Me, New DataSumFA_LogsRowChangeEvent(CType(e.Row,DataSumFA_LogsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataSumFA_LogsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataSumFA_LogsRowDeleted(Me, New DataSumFA_LogsRowChangeEvent(CType(e.Row,DataSumFA_LogsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataSumFA_LogsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataSumFA_LogsRowDeleting(Me, New DataSumFA_LogsRowChangeEvent(CType(e.Row,DataSumFA_LogsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveDataSumFA_LogsRow(ByVal row As DataSumFA_LogsRow)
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
            attribute2.FixedValue = "DataSumFA_LogsDataTable"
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
    Partial Public Class DataSumFA_LogsStrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataSumFA_LogsStrataRow)
        
        Private columnStrata As Global.System.Data.DataColumn
        
        Private columnPlotCount As Global.System.Data.DataColumn
        
        Private columnRegUnit As Global.System.Data.DataColumn
        
        Private columnProjUnit As Global.System.Data.DataColumn
        
        Private columnMacroplot_GUID As Global.System.Data.DataColumn
        
        Private columnMacroplot As Global.System.Data.DataColumn
        
        Private columnMonStatusOrd As Global.System.Data.DataColumn
        
        Private columnMonStatus As Global.System.Data.DataColumn
        
        Private columnThHr As Global.System.Data.DataColumn
        
        Private columnThSound As Global.System.Data.DataColumn
        
        Private columnThRotten As Global.System.Data.DataColumn
        
        Private columnThHrDc1Sz1 As Global.System.Data.DataColumn
        
        Private columnThHrDc1Sz2 As Global.System.Data.DataColumn
        
        Private columnThHrDc1Sz3 As Global.System.Data.DataColumn
        
        Private columnThHrDc1Sz4 As Global.System.Data.DataColumn
        
        Private columnThHrDc1Sz5 As Global.System.Data.DataColumn
        
        Private columnThHrDc2Sz1 As Global.System.Data.DataColumn
        
        Private columnThHrDc2Sz2 As Global.System.Data.DataColumn
        
        Private columnThHrDc2Sz3 As Global.System.Data.DataColumn
        
        Private columnThHrDc2Sz4 As Global.System.Data.DataColumn
        
        Private columnThHrDc2Sz5 As Global.System.Data.DataColumn
        
        Private columnThHrDc3Sz1 As Global.System.Data.DataColumn
        
        Private columnThHrDc3Sz2 As Global.System.Data.DataColumn
        
        Private columnThHrDc3Sz3 As Global.System.Data.DataColumn
        
        Private columnThHrDc3Sz4 As Global.System.Data.DataColumn
        
        Private columnThHrDc3Sz5 As Global.System.Data.DataColumn
        
        Private columnThHrDc4Sz1 As Global.System.Data.DataColumn
        
        Private columnThHrDc4Sz2 As Global.System.Data.DataColumn
        
        Private columnThHrDc4Sz3 As Global.System.Data.DataColumn
        
        Private columnThHrDc4Sz4 As Global.System.Data.DataColumn
        
        Private columnThHrDc4Sz5 As Global.System.Data.DataColumn
        
        Private columnThHrDc5Sz1 As Global.System.Data.DataColumn
        
        Private columnThHrDc5Sz2 As Global.System.Data.DataColumn
        
        Private columnThHrDc5Sz3 As Global.System.Data.DataColumn
        
        Private columnThHrDc5Sz4 As Global.System.Data.DataColumn
        
        Private columnThHrDc5Sz5 As Global.System.Data.DataColumn
        
        Private columnFuel_3_6_H As Global.System.Data.DataColumn
        
        Private columnFuel_6_12_H As Global.System.Data.DataColumn
        
        Private columnFuel_12_20_H As Global.System.Data.DataColumn
        
        Private columnFuel_20_35_H As Global.System.Data.DataColumn
        
        Private columnFuel_35_50_H As Global.System.Data.DataColumn
        
        Private columnFuel_gt_50_H As Global.System.Data.DataColumn
        
        Private columnFuel_3_6_S As Global.System.Data.DataColumn
        
        Private columnFuel_6_12_S As Global.System.Data.DataColumn
        
        Private columnFuel_12_20_S As Global.System.Data.DataColumn
        
        Private columnFuel_20_35_S As Global.System.Data.DataColumn
        
        Private columnFuel_35_50_S As Global.System.Data.DataColumn
        
        Private columnFuel_gt_50_S As Global.System.Data.DataColumn
        
        Private columnVol As Global.System.Data.DataColumn
        
        Private columnVolSound As Global.System.Data.DataColumn
        
        Private columnVolRotten As Global.System.Data.DataColumn
        
        Private columnCount As Global.System.Data.DataColumn
        
        Private columnCountSound As Global.System.Data.DataColumn
        
        Private columnCountRotten As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DataSumFA_LogsStrata"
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
        Public ReadOnly Property ThHrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThSoundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThSound
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThRottenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThRotten
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc1Sz1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc1Sz1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc1Sz2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc1Sz2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc1Sz3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc1Sz3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc1Sz4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc1Sz4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc1Sz5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc1Sz5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc2Sz1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc2Sz1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc2Sz2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc2Sz2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc2Sz3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc2Sz3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc2Sz4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc2Sz4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ThHrDc2Sz5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThHrDc2Sz5
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFA_LogsStrataRowChanging As DataSumFA_LogsStrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFA_LogsStrataRowChanged As DataSumFA_LogsStrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFA_LogsStrataRowDeleting As DataSumFA_LogsStrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event DataSumFA_LogsStrataRowDeleted As DataSumFA_LogsStrataRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
