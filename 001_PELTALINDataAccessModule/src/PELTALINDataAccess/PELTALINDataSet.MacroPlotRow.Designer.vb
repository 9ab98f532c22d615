Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LU_MacroPlot_TypeRow
        Inherits Global.System.Data.DataRow
        
        Private tableLU_MacroPlot_Type As LU_MacroPlot_TypeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_MacroPlotType_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_MacroPlotType_Description' in table 'LU_MacroPlot_Typ"& _ 
                            "e' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_MacroPlotType_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_MacroPlotType_DescriptionNull()
            Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MacroPlotRow
        Inherits Global.System.Data.DataRow
        
        Private tableMacroPlot As MacroPlotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMacroPlot = CType(Me.Table,MacroPlotDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Name() As String
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_NameColumn),String)
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Purpose() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_PurposeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Purpose' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_PurposeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_LocatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_LocatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_LocatedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_LocatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Type() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Type' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_DD_Lat() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DD_LatColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_DD_Lat' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DD_LatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_DD_Long() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DD_LongColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_DD_Long' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DD_LongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UTM_X() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UTM_XColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UTM_X' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UTM_XColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UTM_Y() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UTM_YColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UTM_Y' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UTM_YColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UTMzone() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UTMzoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UTMzone' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UTMzoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_PDOP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_PDOPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_PDOP' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_PDOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Precision() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_PrecisionColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Precision' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_PrecisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_DateIn() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DateInColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_DateIn' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DateInColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_DateOut() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DateOutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_DateOut' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DateOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_FutureVisit() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_FutureVisitColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_FutureVisit' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_FutureVisitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Elevation() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ElevationColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Elevation' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_ElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_ElevationUnits() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ElevationUnitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_ElevationUnits' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_ElevationUnitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Azimuth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_AzimuthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Azimuth' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_AzimuthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Aspect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_AspectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Aspect' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_AspectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_SlopeHill() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_SlopeHillColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_SlopeHill' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_SlopeHillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_SlopeTransect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_SlopeTransectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_SlopeTransect' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_SlopeTransectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_StartPoint() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_StartPointColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_StartPoint' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_StartPointColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Datum() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DatumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Datum' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Metadata() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_MetadataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Metadata' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_MetadataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Directions() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_DirectionsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Directions' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_DirectionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Comment' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV1' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV2' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV3' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV4() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV4' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV5() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV5' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV6() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV6' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV7() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV7' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_UV8() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_UV8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_UV8' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_UV8Column) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
