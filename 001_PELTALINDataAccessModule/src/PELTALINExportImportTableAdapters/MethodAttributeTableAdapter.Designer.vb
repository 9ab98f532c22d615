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
    Public Class MethodAttributeTableAdapter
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
            tableMapping.DataSetTable = "MethodAttribute"
            tableMapping.ColumnMappings.Add("MethodAtt_GUID", "MethodAtt_GUID")
            tableMapping.ColumnMappings.Add("MethodAtt_Method_GUID", "MethodAtt_Method_GUID")
            tableMapping.ColumnMappings.Add("MethodAtt_FieldName", "MethodAtt_FieldName")
            tableMapping.ColumnMappings.Add("MethodAtt_Caption", "MethodAtt_Caption")
            tableMapping.ColumnMappings.Add("MethodAtt_Order", "MethodAtt_Order")
            tableMapping.ColumnMappings.Add("MethodAtt_Unit_GUID", "MethodAtt_Unit_GUID")
            tableMapping.ColumnMappings.Add("MethodAtt_DataType_GUID", "MethodAtt_DataType_GUID")
            tableMapping.ColumnMappings.Add("MethodAtt_DecimalPlaces", "MethodAtt_DecimalPlaces")
            tableMapping.ColumnMappings.Add("MethodAtt_Calculation", "MethodAtt_Calculation")
            tableMapping.ColumnMappings.Add("MethodAtt_Rolldown", "MethodAtt_Rolldown")
            tableMapping.ColumnMappings.Add("MethodAtt_Value_Default", "MethodAtt_Value_Default")
            tableMapping.ColumnMappings.Add("MethodAtt_Value_Minimum", "MethodAtt_Value_Minimum")
            tableMapping.ColumnMappings.Add("MethodAtt_Value_Maximum", "MethodAtt_Value_Maximum")
            tableMapping.ColumnMappings.Add("MethodAtt_Value_Length", "MethodAtt_Value_Length")
            tableMapping.ColumnMappings.Add("MethodAtt_DisplayLength", "MethodAtt_DisplayLength")
            tableMapping.ColumnMappings.Add("MethodAtt_AllowNull", "MethodAtt_AllowNull")
            tableMapping.ColumnMappings.Add("MethodAtt_Visible", "MethodAtt_Visible")
            tableMapping.ColumnMappings.Add("MethodAtt_Description", "MethodAtt_Description")
            tableMapping.ColumnMappings.Add("MethodAtt_DataLevel_GUID", "MethodAtt_DataLevel_GUID")
            tableMapping.ColumnMappings.Add("MethodAtt_LimitToList", "MethodAtt_LimitToList")
            tableMapping.ColumnMappings.Add("MethodAtt_Method_ID", "MethodAtt_Method_ID")
            tableMapping.ColumnMappings.Add("MethodAtt_ID", "MethodAtt_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [MethodAttribute] ([MethodAtt_GUID], [MethodAtt_Method_GUID], [Metho"& _ 
                "dAtt_FieldName], [MethodAtt_Caption], [MethodAtt_Order], [MethodAtt_Unit_GUID], "& _ 
                "[MethodAtt_DataType_GUID], [MethodAtt_DecimalPlaces], [MethodAtt_Calculation], ["& _ 
                "MethodAtt_Rolldown], [MethodAtt_Value_Default], [MethodAtt_Value_Minimum], [Meth"& _ 
                "odAtt_Value_Maximum], [MethodAtt_Value_Length], [MethodAtt_DisplayLength], [Meth"& _ 
                "odAtt_AllowNull], [MethodAtt_Visible], [MethodAtt_Description], [MethodAtt_DataL"& _ 
                "evel_GUID], [MethodAtt_LimitToList], [MethodAtt_Method_ID], [MethodAtt_ID]) VALU"& _ 
                "ES (@MethodAtt_GUID, @MethodAtt_Method_GUID, @MethodAtt_FieldName, @MethodAtt_Ca"& _ 
                "ption, @MethodAtt_Order, @MethodAtt_Unit_GUID, @MethodAtt_DataType_GUID, @Method"& _ 
                "Att_DecimalPlaces, @MethodAtt_Calculation, @MethodAtt_Rolldown, @MethodAtt_Value"& _ 
                "_Default, @MethodAtt_Value_Minimum, @MethodAtt_Value_Maximum, @MethodAtt_Value_L"& _ 
                "ength, @MethodAtt_DisplayLength, @MethodAtt_AllowNull, @MethodAtt_Visible, @Meth"& _ 
                "odAtt_Description, @MethodAtt_DataLevel_GUID, @MethodAtt_LimitToList, @MethodAtt"& _ 
                "_Method_ID, @MethodAtt_ID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Method_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Method_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_FieldName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_FieldName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Caption", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Caption", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Order", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Unit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Unit_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_DataType_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_DecimalPlaces", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_DecimalPlaces", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Calculation", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Calculation", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Rolldown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Rolldown", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Value_Default", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Value_Default", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Value_Minimum", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Value_Minimum", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Value_Maximum", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Value_Maximum", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Value_Length", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Value_Length", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_DisplayLength", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_DisplayLength", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_AllowNull", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_AllowNull", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Visible", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Visible", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_DataLevel_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_DataLevel_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_LimitToList", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_LimitToList", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_Method_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_Method_ID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MethodAtt_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MethodAtt_ID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_ExportImportConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        MethodAttribute.*"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM            MethodAttribute"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.MethodAttributeDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As PELTALINExportImport.MethodAttributeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.MethodAttributeDataTable = New PELTALINExportImport.MethodAttributeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.MethodAttributeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "MethodAttribute")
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
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal MethodAtt_GUID As System.Guid, ByVal MethodAtt_Method_GUID As System.Guid, ByVal MethodAtt_FieldName As String, ByVal MethodAtt_Caption As String, ByVal MethodAtt_Order As Global.System.Nullable(Of Double), ByVal MethodAtt_Unit_GUID As System.Guid, ByVal MethodAtt_DataType_GUID As System.Guid, ByVal MethodAtt_DecimalPlaces As Global.System.Nullable(Of Integer), ByVal MethodAtt_Calculation As String, ByVal MethodAtt_Rolldown As Boolean, ByVal MethodAtt_Value_Default As String, ByVal MethodAtt_Value_Minimum As String, ByVal MethodAtt_Value_Maximum As String, ByVal MethodAtt_Value_Length As Global.System.Nullable(Of Integer), ByVal MethodAtt_DisplayLength As Global.System.Nullable(Of Integer), ByVal MethodAtt_AllowNull As Boolean, ByVal MethodAtt_Visible As Boolean, ByVal MethodAtt_Description As String, ByVal MethodAtt_DataLevel_GUID As System.Guid, ByVal MethodAtt_LimitToList As Boolean, ByVal MethodAtt_Method_ID As Integer, ByVal MethodAtt_ID As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(MethodAtt_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(MethodAtt_Method_GUID,System.Guid)
            If (MethodAtt_FieldName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(MethodAtt_FieldName,String)
            End If
            If (MethodAtt_Caption Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(MethodAtt_Caption,String)
            End If
            If (MethodAtt_Order.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(MethodAtt_Order.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(MethodAtt_Unit_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(MethodAtt_DataType_GUID,System.Guid)
            If (MethodAtt_DecimalPlaces.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(MethodAtt_DecimalPlaces.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (MethodAtt_Calculation Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(MethodAtt_Calculation,String)
            End If
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(MethodAtt_Rolldown,Boolean)
            If (MethodAtt_Value_Default Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(MethodAtt_Value_Default,String)
            End If
            If (MethodAtt_Value_Minimum Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(MethodAtt_Value_Minimum,String)
            End If
            If (MethodAtt_Value_Maximum Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(MethodAtt_Value_Maximum,String)
            End If
            If (MethodAtt_Value_Length.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(MethodAtt_Value_Length.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (MethodAtt_DisplayLength.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(MethodAtt_DisplayLength.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(MethodAtt_AllowNull,Boolean)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(MethodAtt_Visible,Boolean)
            If (MethodAtt_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(MethodAtt_Description,String)
            End If
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(MethodAtt_DataLevel_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(MethodAtt_LimitToList,Boolean)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(MethodAtt_Method_ID,Integer)
            If (MethodAtt_ID.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(MethodAtt_ID.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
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
        
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Me.Adapter
        End Function
        
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                If Not IsNothing(Me.Adapter.UpdateCommand) AndAlso Not IsNothing(Me.Adapter.UpdateCommand.Transaction) Then Return Me.Adapter.UpdateCommand.Transaction
                If Not IsNothing(Me.Adapter.InsertCommand) AndAlso Not IsNothing(Me.Adapter.InsertCommand.Transaction) Then Return Me.Adapter.InsertCommand.Transaction
                If Not IsNothing(Me.Adapter.DeleteCommand) AndAlso Not IsNothing(Me.Adapter.DeleteCommand.Transaction) Then Return Me.Adapter.DeleteCommand.Transaction
                If Not IsNothing(Me.Adapter.SelectCommand) AndAlso Not IsNothing(Me.Adapter.SelectCommand.Transaction) Then Return Me.Adapter.SelectCommand.Transaction
                Return Nothing
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlTransaction)
                If Not IsNothing(Me.Adapter.UpdateCommand) Then
                    Me.Adapter.UpdateCommand.Transaction = value
                    If Not IsNothing(value) Then Me.Adapter.UpdateCommand.Connection = value.Connection
                End If
                If Not IsNothing(Me.Adapter.DeleteCommand) Then
                    Me.Adapter.DeleteCommand.Transaction = value
                    If Not IsNothing(value) Then Me.Adapter.DeleteCommand.Connection = value.Connection
                End If
                If Not IsNothing(Me.Adapter.InsertCommand) Then
                    Me.Adapter.InsertCommand.Transaction = value
                    If Not IsNothing(value) Then Me.Adapter.InsertCommand.Connection = value.Connection
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        Me.CommandCollection(i).Transaction = value
                        If Not IsNothing(value) Then Me.CommandCollection(i).Connection = value.Connection
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
    End Class
    
End Namespace
