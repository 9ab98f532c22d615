Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MacroPlotRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_UV8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Datum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_MetadataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Metadata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Original_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_CreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_CreatedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_CreatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_CreatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_ModifiedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_ModifiedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MacroPlot_ModifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_ModifiedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MacroPlotRow
            Get
                Return CType(Me.Rows(index),MacroPlotRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MacroPlotRowChanging As MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MacroPlotRowChanged As MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MacroPlotRowDeleting As MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MacroPlotRowDeleted As MacroPlotRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMacroPlotRow(ByVal row As MacroPlotRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMacroPlotRow( _
                    ByVal MacroPlot_GUID As System.Guid,  _
                    ByVal MacroPlot_RegistrationUnit_GUID As System.Guid,  _
                    ByVal MacroPlot_Name As String,  _
                    ByVal MacroPlot_Purpose As String,  _
                    ByVal MacroPlot_LocatedBy As String,  _
                    ByVal MacroPlot_Type As String,  _
                    ByVal MacroPlot_DD_Lat As Double,  _
                    ByVal MacroPlot_DD_Long As Double,  _
                    ByVal MacroPlot_UTM_X As Double,  _
                    ByVal MacroPlot_UTM_Y As Double,  _
                    ByVal MacroPlot_UTMzone As String,  _
                    ByVal MacroPlot_PDOP As Double,  _
                    ByVal MacroPlot_Precision As Double,  _
                    ByVal MacroPlot_DateIn As Date,  _
                    ByVal MacroPlot_DateOut As Date,  _
                    ByVal MacroPlot_FutureVisit As Date,  _
                    ByVal MacroPlot_Elevation As Double,  _
                    ByVal MacroPlot_ElevationUnits As String,  _
                    ByVal MacroPlot_Azimuth As Double,  _
                    ByVal MacroPlot_Aspect As Double,  _
                    ByVal MacroPlot_SlopeHill As Double,  _
                    ByVal MacroPlot_SlopeTransect As Double,  _
                    ByVal MacroPlot_StartPoint As String,  _
                    ByVal MacroPlot_Directions As String,  _
                    ByVal MacroPlot_Comment As String,  _
                    ByVal MacroPlot_UV1 As String,  _
                    ByVal MacroPlot_UV2 As String,  _
                    ByVal MacroPlot_UV3 As String,  _
                    ByVal MacroPlot_UV4 As String,  _
                    ByVal MacroPlot_UV5 As String,  _
                    ByVal MacroPlot_UV6 As String,  _
                    ByVal MacroPlot_UV7 As String,  _
                    ByVal MacroPlot_UV8 As String,  _
                    ByVal MacroPlot_Datum As String,  _
                    ByVal MacroPlot_Metadata As String,  _
                    ByVal MacroPlot_Original_GUID As System.Guid,  _
                    ByVal MacroPlot_CreatedBy As String,  _
                    ByVal MacroPlot_CreatedDate As Date,  _
                    ByVal MacroPlot_ModifiedBy As String,  _
                    ByVal MacroPlot_ModifiedDate As Date) As MacroPlotRow
            Dim rowMacroPlotRow As MacroPlotRow = CType(Me.NewRow,MacroPlotRow)
            Dim columnValuesArray() As Object = New Object() {MacroPlot_GUID, MacroPlot_RegistrationUnit_GUID, MacroPlot_Name, MacroPlot_Purpose, MacroPlot_LocatedBy, MacroPlot_Type, MacroPlot_DD_Lat, MacroPlot_DD_Long, MacroPlot_UTM_X, MacroPlot_UTM_Y, MacroPlot_UTMzone, MacroPlot_PDOP, MacroPlot_Precision, MacroPlot_DateIn, MacroPlot_DateOut, MacroPlot_FutureVisit, MacroPlot_Elevation, MacroPlot_ElevationUnits, MacroPlot_Azimuth, MacroPlot_Aspect, MacroPlot_SlopeHill, MacroPlot_SlopeTransect, MacroPlot_StartPoint, MacroPlot_Directions, MacroPlot_Comment, MacroPlot_UV1, MacroPlot_UV2, MacroPlot_UV3, MacroPlot_UV4, MacroPlot_UV5, MacroPlot_UV6, MacroPlot_UV7, MacroPlot_UV8, MacroPlot_Datum, MacroPlot_Metadata, MacroPlot_Original_GUID, MacroPlot_CreatedBy, MacroPlot_CreatedDate, MacroPlot_ModifiedBy, MacroPlot_ModifiedDate}
            rowMacroPlotRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMacroPlotRow)
            Return rowMacroPlotRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMacroPlot_GUID(ByVal MacroPlot_GUID As System.Guid) As MacroPlotRow
            Return CType(Me.Rows.Find(New Object() {MacroPlot_GUID}),MacroPlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MacroPlotDataTable = CType(MyBase.Clone,MacroPlotDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MacroPlotDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMacroPlot_GUID = MyBase.Columns("MacroPlot_GUID")
            Me.columnMacroPlot_RegistrationUnit_GUID = MyBase.Columns("MacroPlot_RegistrationUnit_GUID")
            Me.columnMacroPlot_Name = MyBase.Columns("MacroPlot_Name")
            Me.columnMacroPlot_Purpose = MyBase.Columns("MacroPlot_Purpose")
            Me.columnMacroPlot_LocatedBy = MyBase.Columns("MacroPlot_LocatedBy")
            Me.columnMacroPlot_Type = MyBase.Columns("MacroPlot_Type")
            Me.columnMacroPlot_DD_Lat = MyBase.Columns("MacroPlot_DD_Lat")
            Me.columnMacroPlot_DD_Long = MyBase.Columns("MacroPlot_DD_Long")
            Me.columnMacroPlot_UTM_X = MyBase.Columns("MacroPlot_UTM_X")
            Me.columnMacroPlot_UTM_Y = MyBase.Columns("MacroPlot_UTM_Y")
            Me.columnMacroPlot_UTMzone = MyBase.Columns("MacroPlot_UTMzone")
            Me.columnMacroPlot_PDOP = MyBase.Columns("MacroPlot_PDOP")
            Me.columnMacroPlot_Precision = MyBase.Columns("MacroPlot_Precision")
            Me.columnMacroPlot_DateIn = MyBase.Columns("MacroPlot_DateIn")
            Me.columnMacroPlot_DateOut = MyBase.Columns("MacroPlot_DateOut")
            Me.columnMacroPlot_FutureVisit = MyBase.Columns("MacroPlot_FutureVisit")
            Me.columnMacroPlot_Elevation = MyBase.Columns("MacroPlot_Elevation")
            Me.columnMacroPlot_ElevationUnits = MyBase.Columns("MacroPlot_ElevationUnits")
            Me.columnMacroPlot_Azimuth = MyBase.Columns("MacroPlot_Azimuth")
            Me.columnMacroPlot_Aspect = MyBase.Columns("MacroPlot_Aspect")
            Me.columnMacroPlot_SlopeHill = MyBase.Columns("MacroPlot_SlopeHill")
            Me.columnMacroPlot_SlopeTransect = MyBase.Columns("MacroPlot_SlopeTransect")
            Me.columnMacroPlot_StartPoint = MyBase.Columns("MacroPlot_StartPoint")
            Me.columnMacroPlot_Directions = MyBase.Columns("MacroPlot_Directions")
            Me.columnMacroPlot_Comment = MyBase.Columns("MacroPlot_Comment")
            Me.columnMacroPlot_UV1 = MyBase.Columns("MacroPlot_UV1")
            Me.columnMacroPlot_UV2 = MyBase.Columns("MacroPlot_UV2")
            Me.columnMacroPlot_UV3 = MyBase.Columns("MacroPlot_UV3")
            Me.columnMacroPlot_UV4 = MyBase.Columns("MacroPlot_UV4")
            Me.columnMacroPlot_UV5 = MyBase.Columns("MacroPlot_UV5")
            Me.columnMacroPlot_UV6 = MyBase.Columns("MacroPlot_UV6")
            Me.columnMacroPlot_UV7 = MyBase.Columns("MacroPlot_UV7")
            Me.columnMacroPlot_UV8 = MyBase.Columns("MacroPlot_UV8")
            Me.columnMacroPlot_Datum = MyBase.Columns("MacroPlot_Datum")
            Me.columnMacroPlot_Metadata = MyBase.Columns("MacroPlot_Metadata")
            Me.columnMacroPlot_Original_GUID = MyBase.Columns("MacroPlot_Original_GUID")
            Me.columnMacroPlot_CreatedBy = MyBase.Columns("MacroPlot_CreatedBy")
            Me.columnMacroPlot_CreatedDate = MyBase.Columns("MacroPlot_CreatedDate")
            Me.columnMacroPlot_ModifiedBy = MyBase.Columns("MacroPlot_ModifiedBy")
            Me.columnMacroPlot_ModifiedDate = MyBase.Columns("MacroPlot_ModifiedDate")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMacroPlot_GUID = New Global.System.Data.DataColumn("MacroPlot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_GUID)
            Me.columnMacroPlot_RegistrationUnit_GUID = New Global.System.Data.DataColumn("MacroPlot_RegistrationUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_RegistrationUnit_GUID)
            Me.columnMacroPlot_Name = New Global.System.Data.DataColumn("MacroPlot_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Name)
            Me.columnMacroPlot_Purpose = New Global.System.Data.DataColumn("MacroPlot_Purpose", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Purpose)
            Me.columnMacroPlot_LocatedBy = New Global.System.Data.DataColumn("MacroPlot_LocatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_LocatedBy)
            Me.columnMacroPlot_Type = New Global.System.Data.DataColumn("MacroPlot_Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Type)
            Me.columnMacroPlot_DD_Lat = New Global.System.Data.DataColumn("MacroPlot_DD_Lat", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_DD_Lat)
            Me.columnMacroPlot_DD_Long = New Global.System.Data.DataColumn("MacroPlot_DD_Long", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_DD_Long)
            Me.columnMacroPlot_UTM_X = New Global.System.Data.DataColumn("MacroPlot_UTM_X", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UTM_X)
            Me.columnMacroPlot_UTM_Y = New Global.System.Data.DataColumn("MacroPlot_UTM_Y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UTM_Y)
            Me.columnMacroPlot_UTMzone = New Global.System.Data.DataColumn("MacroPlot_UTMzone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UTMzone)
            Me.columnMacroPlot_PDOP = New Global.System.Data.DataColumn("MacroPlot_PDOP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_PDOP)
            Me.columnMacroPlot_Precision = New Global.System.Data.DataColumn("MacroPlot_Precision", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Precision)
            Me.columnMacroPlot_DateIn = New Global.System.Data.DataColumn("MacroPlot_DateIn", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_DateIn)
            Me.columnMacroPlot_DateOut = New Global.System.Data.DataColumn("MacroPlot_DateOut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_DateOut)
            Me.columnMacroPlot_FutureVisit = New Global.System.Data.DataColumn("MacroPlot_FutureVisit", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_FutureVisit)
            Me.columnMacroPlot_Elevation = New Global.System.Data.DataColumn("MacroPlot_Elevation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Elevation)
            Me.columnMacroPlot_ElevationUnits = New Global.System.Data.DataColumn("MacroPlot_ElevationUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_ElevationUnits)
            Me.columnMacroPlot_Azimuth = New Global.System.Data.DataColumn("MacroPlot_Azimuth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Azimuth)
            Me.columnMacroPlot_Aspect = New Global.System.Data.DataColumn("MacroPlot_Aspect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Aspect)
            Me.columnMacroPlot_SlopeHill = New Global.System.Data.DataColumn("MacroPlot_SlopeHill", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_SlopeHill)
            Me.columnMacroPlot_SlopeTransect = New Global.System.Data.DataColumn("MacroPlot_SlopeTransect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_SlopeTransect)
            Me.columnMacroPlot_StartPoint = New Global.System.Data.DataColumn("MacroPlot_StartPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_StartPoint)
            Me.columnMacroPlot_Directions = New Global.System.Data.DataColumn("MacroPlot_Directions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Directions)
            Me.columnMacroPlot_Comment = New Global.System.Data.DataColumn("MacroPlot_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Comment)
            Me.columnMacroPlot_UV1 = New Global.System.Data.DataColumn("MacroPlot_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV1)
            Me.columnMacroPlot_UV2 = New Global.System.Data.DataColumn("MacroPlot_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV2)
            Me.columnMacroPlot_UV3 = New Global.System.Data.DataColumn("MacroPlot_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV3)
            Me.columnMacroPlot_UV4 = New Global.System.Data.DataColumn("MacroPlot_UV4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV4)
            Me.columnMacroPlot_UV5 = New Global.System.Data.DataColumn("MacroPlot_UV5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV5)
            Me.columnMacroPlot_UV6 = New Global.System.Data.DataColumn("MacroPlot_UV6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV6)
            Me.columnMacroPlot_UV7 = New Global.System.Data.DataColumn("MacroPlot_UV7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV7)
            Me.columnMacroPlot_UV8 = New Global.System.Data.DataColumn("MacroPlot_UV8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_UV8)
            Me.columnMacroPlot_Datum = New Global.System.Data.DataColumn("MacroPlot_Datum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Datum)
            Me.columnMacroPlot_Metadata = New Global.System.Data.DataColumn("MacroPlot_Metadata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Metadata)
            Me.columnMacroPlot_Original_GUID = New Global.System.Data.DataColumn("MacroPlot_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_Original_GUID)
            Me.columnMacroPlot_CreatedBy = New Global.System.Data.DataColumn("MacroPlot_CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_CreatedBy)
            Me.columnMacroPlot_CreatedDate = New Global.System.Data.DataColumn("MacroPlot_CreatedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_CreatedDate)
            Me.columnMacroPlot_ModifiedBy = New Global.System.Data.DataColumn("MacroPlot_ModifiedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_ModifiedBy)
            Me.columnMacroPlot_ModifiedDate = New Global.System.Data.DataColumn("MacroPlot_ModifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMacroPlot_ModifiedDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMacroPlot_GUID}, true))
            Me.columnMacroPlot_GUID.AllowDBNull = false
            Me.columnMacroPlot_GUID.Unique = true
            Me.columnMacroPlot_RegistrationUnit_GUID.AllowDBNull = false
            Me.columnMacroPlot_Name.AllowDBNull = false
            Me.columnMacroPlot_Name.MaxLength = 50
            Me.columnMacroPlot_Purpose.MaxLength = 50
            Me.columnMacroPlot_LocatedBy.MaxLength = 50
            Me.columnMacroPlot_Type.MaxLength = 50
            Me.columnMacroPlot_UTMzone.MaxLength = 4
            Me.columnMacroPlot_ElevationUnits.MaxLength = 8
            Me.columnMacroPlot_StartPoint.MaxLength = 4000
            Me.columnMacroPlot_Directions.MaxLength = 4000
            Me.columnMacroPlot_Comment.MaxLength = 4000
            Me.columnMacroPlot_UV1.MaxLength = 255
            Me.columnMacroPlot_UV2.MaxLength = 255
            Me.columnMacroPlot_UV3.MaxLength = 255
            Me.columnMacroPlot_UV4.MaxLength = 255
            Me.columnMacroPlot_UV5.MaxLength = 255
            Me.columnMacroPlot_UV6.MaxLength = 255
            Me.columnMacroPlot_UV7.MaxLength = 255
            Me.columnMacroPlot_UV8.MaxLength = 255
            Me.columnMacroPlot_Datum.MaxLength = 16
            Me.columnMacroPlot_Metadata.MaxLength = 4000
            Me.columnMacroPlot_CreatedBy.MaxLength = 512
            Me.columnMacroPlot_ModifiedBy.MaxLength = 512
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMacroPlotRow() As MacroPlotRow
            Return CType(Me.NewRow,MacroPlotRow)
        End Function
        
    End Class
    
End Class
