Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_FBRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataSum_FB As DataSum_FBDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MonStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.MonStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonStatus' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.MonStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FireID() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FireIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FireID' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FireIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FDate' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FTime() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FTime' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FName' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property RefId() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.RefIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RefId' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.RefIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LocDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.LocDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocDesc' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.LocDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Lat() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.LatColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Lat' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.LatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property _Long() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.LongColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Long' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.LongColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UTMNorth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.UTMNorthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UTMNorth' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.UTMNorthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UTMEast() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.UTMEastColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UTMEast' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.UTMEastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Datum() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.DatumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UTMZone() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.UTMZoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UTMZone' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.UTMZoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GPSErr() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.GPSErrColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GPSErr' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.GPSErrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GPSErrUnits() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.GPSErrUnitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GPSErrUnits' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.GPSErrUnitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FBFM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FBFMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FBFM' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FBFMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FBFMCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FBFMCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FBFMCode' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FBFMCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PrimFireCarr() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.PrimFireCarrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrimFireCarr' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.PrimFireCarrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FuelCont() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FuelContColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FuelCont' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FuelContColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Slope() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.SlopeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Slope' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.SlopeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Aspect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.AspectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aspect' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.AspectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Elev() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.ElevColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Elev' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.ElevColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CanCov() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.CanCovColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CanCov' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.CanCovColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DaysRain() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.DaysRainColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DaysRain' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.DaysRainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property POI() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.POIColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POI' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.POIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DryBulb() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.DryBulbColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DryBulb' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.DryBulbColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WetBulb() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.WetBulbColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WetBulb' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.WetBulbColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DewPoint() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.DewPointColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DewPoint' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.DewPointColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property RH() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.RHColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RH' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.RHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WindDir() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.WindDirColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WindDir' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.WindDirColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WindSp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.WindSpColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WindSp' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.WindSpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GustSp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.GustSpColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GustSp' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.GustSpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property StabIdx() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.StabIdxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StabIdx' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.StabIdxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Cloud() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.CloudColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cloud' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.CloudColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FFShad() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.FFShadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FFShad' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.FFShadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property W1Hr() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.W1HrColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'W1Hr' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.W1HrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property W10Hr() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.W10HrColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'W10Hr' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.W10HrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property W100Hr() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_FB.W100HrColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'W100Hr' in table 'DataSum_FB' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_FB.W100HrColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
