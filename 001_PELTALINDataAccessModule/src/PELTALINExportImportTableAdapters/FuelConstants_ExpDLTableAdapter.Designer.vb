Namespace PELTALINExportImportTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class FuelConstants_ExpDLTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "FuelConstants_ExpDL"
            tableMapping.ColumnMappings.Add("ExpDLFuConSt", "ExpDLFuConSt")
            tableMapping.ColumnMappings.Add("LittBD", "LittBD")
            tableMapping.ColumnMappings.Add("LiveMossBD", "LiveMossBD")
            tableMapping.ColumnMappings.Add("DeadMossBD", "DeadMossBD")
            tableMapping.ColumnMappings.Add("UpperDuffBD", "UpperDuffBD")
            tableMapping.ColumnMappings.Add("LowerDuffBD", "LowerDuffBD")
            tableMapping.ColumnMappings.Add("LichenBD", "LichenBD")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [FuelConstants_ExpDL] WHERE (([ExpDLFuConSt] = @Original_ExpDLFuConS"& _ 
                "t) AND ([LittBD] = @Original_LittBD) AND ([LiveMossBD] = @Original_LiveMossBD) A"& _ 
                "ND ([DeadMossBD] = @Original_DeadMossBD) AND ([UpperDuffBD] = @Original_UpperDuf"& _ 
                "fBD) AND ([LowerDuffBD] = @Original_LowerDuffBD) AND ([LichenBD] = @Original_Lic"& _ 
                "henBD))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ExpDLFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExpDLFuConSt", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LittBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LittBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LiveMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LiveMossBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DeadMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DeadMossBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UpperDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UpperDuffBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LowerDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LowerDuffBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LichenBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LichenBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [FuelConstants_ExpDL] ([ExpDLFuConSt], [LittBD], [LiveMossBD], [DeadM"& _ 
                "ossBD], [UpperDuffBD], [LowerDuffBD], [LichenBD]) VALUES (@ExpDLFuConSt, @LittBD"& _ 
                ", @LiveMossBD, @DeadMossBD, @UpperDuffBD, @LowerDuffBD, @LichenBD);"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ExpDLFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExpDLFuConSt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LittBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LittBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LiveMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LiveMossBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DeadMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DeadMossBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UpperDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UpperDuffBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LowerDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LowerDuffBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LichenBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LichenBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [FuelConstants_ExpDL] SET [ExpDLFuConSt] = @ExpDLFuConSt, [LittBD] = @Litt"& _ 
                "BD, [LiveMossBD] = @LiveMossBD, [DeadMossBD] = @DeadMossBD, [UpperDuffBD] = @Upp"& _ 
                "erDuffBD, [LowerDuffBD] = @LowerDuffBD, [LichenBD] = @LichenBD WHERE (([ExpDLFuC"& _ 
                "onSt] = @Original_ExpDLFuConSt) AND ([LittBD] = @Original_LittBD) AND ([LiveMoss"& _ 
                "BD] = @Original_LiveMossBD) AND ([DeadMossBD] = @Original_DeadMossBD) AND ([Uppe"& _ 
                "rDuffBD] = @Original_UpperDuffBD) AND ([LowerDuffBD] = @Original_LowerDuffBD) AN"& _ 
                "D ([LichenBD] = @Original_LichenBD));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ExpDLFuConSt, Litt"& _ 
                "BD, LiveMossBD, DeadMossBD, UpperDuffBD, LowerDuffBD, LichenBD FROM FuelConstants"& _ 
                "_ExpDL WHERE (ExpDLFuConSt = @ExpDLFuConSt)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ExpDLFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExpDLFuConSt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LittBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LittBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LiveMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LiveMossBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DeadMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DeadMossBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UpperDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UpperDuffBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LowerDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LowerDuffBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LichenBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LichenBD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ExpDLFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExpDLFuConSt", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LittBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LittBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LiveMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LiveMossBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DeadMossBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DeadMossBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UpperDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UpperDuffBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LowerDuffBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LowerDuffBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LichenBD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LichenBD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.PELTALIN.DataAccessModule.My.MySettings.Default.PELTALIN_DALRADEXConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "-- [FuelConstants_ExpDL] --"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[ExpDLFuConSt],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[LittBD],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[LiveMossBD],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[DeadMossBD],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[UpperDuffBD],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[LowerDuffBD],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[Lich"& _ 
                "enBD]"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"FuelConstants_ExpDL"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.FuelConstants_ExpDLDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As PELTALINExportImport.FuelConstants_ExpDLDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.FuelConstants_ExpDLDataTable = New PELTALINExportImport.FuelConstants_ExpDLDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.FuelConstants_ExpDLDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "FuelConstants_ExpDL")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_ExpDLFuConSt As String, ByVal Original_LittBD As Double, ByVal Original_LiveMossBD As Double, ByVal Original_DeadMossBD As Double, ByVal Original_UpperDuffBD As Double, ByVal Original_LowerDuffBD As Double, ByVal Original_LichenBD As Double) As Integer
            If (Original_ExpDLFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ExpDLFuConSt")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ExpDLFuConSt,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_LittBD,Double)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_LiveMossBD,Double)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_DeadMossBD,Double)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_UpperDuffBD,Double)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_LowerDuffBD,Double)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_LichenBD,Double)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal ExpDLFuConSt As String, ByVal LittBD As Double, ByVal LiveMossBD As Double, ByVal DeadMossBD As Double, ByVal UpperDuffBD As Double, ByVal LowerDuffBD As Double, ByVal LichenBD As Double) As Integer
            If (ExpDLFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ExpDLFuConSt")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(ExpDLFuConSt,String)
            End If
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(LittBD,Double)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(LiveMossBD,Double)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(DeadMossBD,Double)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(UpperDuffBD,Double)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(LowerDuffBD,Double)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(LichenBD,Double)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal ExpDLFuConSt As String, ByVal LittBD As Double, ByVal LiveMossBD As Double, ByVal DeadMossBD As Double, ByVal UpperDuffBD As Double, ByVal LowerDuffBD As Double, ByVal LichenBD As Double, ByVal Original_ExpDLFuConSt As String, ByVal Original_LittBD As Double, ByVal Original_LiveMossBD As Double, ByVal Original_DeadMossBD As Double, ByVal Original_UpperDuffBD As Double, ByVal Original_LowerDuffBD As Double, ByVal Original_LichenBD As Double) As Integer
            If (ExpDLFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ExpDLFuConSt")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(ExpDLFuConSt,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(LittBD,Double)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LiveMossBD,Double)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(DeadMossBD,Double)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(UpperDuffBD,Double)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(LowerDuffBD,Double)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LichenBD,Double)
            If (Original_ExpDLFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ExpDLFuConSt")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Original_ExpDLFuConSt,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_LittBD,Double)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_LiveMossBD,Double)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_DeadMossBD,Double)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_UpperDuffBD,Double)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_LowerDuffBD,Double)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_LichenBD,Double)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal LittBD As Double, ByVal LiveMossBD As Double, ByVal DeadMossBD As Double, ByVal UpperDuffBD As Double, ByVal LowerDuffBD As Double, ByVal LichenBD As Double, ByVal Original_ExpDLFuConSt As String, ByVal Original_LittBD As Double, ByVal Original_LiveMossBD As Double, ByVal Original_DeadMossBD As Double, ByVal Original_UpperDuffBD As Double, ByVal Original_LowerDuffBD As Double, ByVal Original_LichenBD As Double) As Integer
            Return Me.Update(Original_ExpDLFuConSt, LittBD, LiveMossBD, DeadMossBD, UpperDuffBD, LowerDuffBD, LichenBD, Original_ExpDLFuConSt, Original_LittBD, Original_LiveMossBD, Original_DeadMossBD, Original_UpperDuffBD, Original_LowerDuffBD, Original_LichenBD)
        End Function
        
        '''<summary>
        '''Underlying SqlDataAdapter
        '''</summary>
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Me.Adapter
        End Function
        
        ''' <summary>
        '''Transaction for all SQL commands.
        '''</summary>
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                If (Not (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.UpdateCommand.Transaction)) _
                            = true) Then
                    Return Me.Adapter.UpdateCommand.Transaction
                Else
                    If (Not (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.InsertCommand.Transaction)) _
                                = true) Then
                        Return Me.Adapter.InsertCommand.Transaction
                    Else
                        If (Not (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.DeleteCommand.Transaction)) _
                                    = true) Then
                            Return Me.Adapter.DeleteCommand.Transaction
                        Else
                            If ((Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.SelectCommand) = false) _
                                        AndAlso (Not (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.SelectCommand.Transaction)) = true)) Then
                                Return Me.Adapter.SelectCommand.Transaction
                            Else
                                Return Nothing
                            End If
                        End If
                    End If
                End If
            End Get
            Set
                If (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.UpdateCommand) = false) Then
                    Me.Adapter.UpdateCommand.Transaction = value
                    If (Not (value) Is Nothing) Then Me.Adapter.UpdateCommand.Connection = value.Connection
                End If
                If (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.DeleteCommand) = false) Then
                    Me.Adapter.DeleteCommand.Transaction = value
                    If (Not (value) Is Nothing) Then Me.Adapter.DeleteCommand.Connection = value.Connection
                End If
                If (Global.Microsoft.VisualBasic.Information.IsNothing(Me.Adapter.InsertCommand) = false) Then
                    Me.Adapter.InsertCommand.Transaction = value
                    If (Not (value) Is Nothing) Then Me.Adapter.InsertCommand.Connection = value.Connection
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        Me.CommandCollection(i).Transaction = value
                        If (Not (value) Is Nothing) Then Me.CommandCollection(i).Connection = value.Connection
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
    End Class
    
End Namespace
