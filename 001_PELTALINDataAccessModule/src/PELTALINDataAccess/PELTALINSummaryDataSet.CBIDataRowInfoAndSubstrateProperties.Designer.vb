Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class CBI_DataRow
        Inherits Global.System.Data.DataRow

        Private tableCBI_Data As CBI_DataDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_FireName() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_FireNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_FireName' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_FireNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_Pct20Burn() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_Pct20BurnColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_Pct20Burn' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_Pct20BurnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_Pct30Burn() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_Pct30BurnColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_Pct30Burn' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_Pct30BurnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_NumPlotPhotos() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_NumPlotPhotosColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_NumPlotPhotos' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_NumPlotPhotosColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_PlotPhotos() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_PlotPhotosColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_PlotPhotos' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_PlotPhotosColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_Comment() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_CommentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_CommentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_UV1() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_UV1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_UV1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_UV2() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_UV2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_UV2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Info_UV3() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Info_UV3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Info_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Info_UV3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfLittCov() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfLittCovColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfLittCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfLittCovColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfDuffCov() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfDuffCovColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfDuffCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfDuffCovColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfSoilRockCov() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfSoilRockCovColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfSoilRockCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfSoilRockCovColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_DepUnits() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_DepUnitsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_DepUnits' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_DepUnitsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfLittDep() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfLittDepColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfLittDep' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfLittDepColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfDuffDep() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfDuffDepColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfDuffDep' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfDuffDepColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_pfFuelBed() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_pfFuelBedColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_pfFuelBed' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_pfFuelBedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_LittLgtFuel() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_LittLgtFuelColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_LittLgtFuel' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_LittLgtFuelColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_Duff() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_DuffColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_Duff' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_DuffColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_MedFuel() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_MedFuelColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_MedFuel' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_MedFuelColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_HeavyFuel() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_HeavyFuelColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_HeavyFuel' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_HeavyFuelColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_SoilColor() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_SoilColorColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_SoilColor' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_SoilColorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_CBI1() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_CBI1Column), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_CBI1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_CBI1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_CBI2() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_CBI2Column), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_CBI2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_CBI2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_CBI3() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_CBI3Column), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_CBI3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_CBI3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_Sum() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_SumColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_SumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_NRated() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_NRatedColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_NRated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_NRatedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_Mean() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_MeanColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_MeanColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_Comment() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_CommentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_CommentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_UV1() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_UV1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_UV1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_UV2() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_UV2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_UV2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Sub_UV3() As String
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Sub_UV3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sub_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sub_UV3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_pfCov() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_pfCovColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_pfCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_pfCovColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_pfGrowFact() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_pfGrowFactColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_pfGrowFact' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_pfGrowFactColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_pctFolAlt() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_pctFolAltColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_pctFolAlt' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_pctFolAltColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_FreqLive() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_FreqLiveColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_FreqLive' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_FreqLiveColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_Colonizers() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_ColonizersColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_Colonizers' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_ColonizersColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Property Herb_SppComp() As Double
            Get
                Try
                    Return CType(Me(Me.tableCBI_Data.Herb_SppCompColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_SppComp' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_SppCompColumn) = value
            End Set
        End Property

    End Class

End Class
End Namespace
