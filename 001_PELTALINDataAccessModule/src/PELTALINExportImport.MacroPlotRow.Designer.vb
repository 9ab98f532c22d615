Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MacroPlotRow
        Inherits Global.System.Data.DataRow
        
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_SlopeTransect' in table 'MacroPlot' is DBNull.",  _
                            e)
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
        Public Property MacroPlot_Original_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_Original_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Original_GUID' in table 'MacroPlot' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_Original_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_CreatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_CreatedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_CreatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_CreatedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_CreatedDate' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_CreatedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_ModifiedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_ModifiedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_ModifiedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_ModifiedDate' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMacroPlot_PurposeNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PurposeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMacroPlot_PurposeNull()
            Me(Me.tableMacroPlot.MacroPlot_PurposeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
