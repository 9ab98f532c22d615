Imports PELTALIN.ErrorModule

Namespace ProtocolManagerDataAccess.PMDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class LU_DataTypeTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        Public Sub SetTransaction(ByVal inTransaction As Global.System.Data.SqlClient.SqlTransaction)
            Try
                'If the adapter's connection is not open, then throw an exception
                If (Me._connection.State <> Global.System.Data.ConnectionState.Open) Then
                    Throw New System.ArgumentException("Cannot use a transaction on a closed connection.")
                End If

                Me.Adapter.AcceptChangesDuringUpdate = False
                For Each m As Global.System.Data.SqlClient.SqlCommand In Me.CommandCollection
                    If (m IsNot Nothing) Then
                        CType(m, Global.System.Data.SqlClient.SqlCommand).Transaction = inTransaction
                    End If
                Next
                'Check for the existence of the Insert Command in this dataadapter
                If (Not (Me._adapter.InsertCommand) Is Nothing) Then
                    Me._adapter.InsertCommand.Transaction = inTransaction
                End If
                'Check for the existence of the Delete Command in this dataadapter
                If (Not (Me._adapter.DeleteCommand) Is Nothing) Then
                    Me._adapter.DeleteCommand.Transaction = inTransaction
                End If
                'Check for the existence of the Update Command in this dataadapter
                If (Not (Me._adapter.UpdateCommand) Is Nothing) Then
                    Me._adapter.UpdateCommand.Transaction = inTransaction
                End If
                'Check for the existence of the Select Command in this dataadapter
                If (Not (Me._adapter.SelectCommand) Is Nothing) Then
                    Me._adapter.SelectCommand.Transaction = inTransaction
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub
        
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
            tableMapping.DataSetTable = "LU_DataType"
            tableMapping.ColumnMappings.Add("LU_DataType_GUID", "LU_DataType_GUID")
            tableMapping.ColumnMappings.Add("LU_DataType_Name", "LU_DataType_Name")
            tableMapping.ColumnMappings.Add("LU_DataType_Description", "LU_DataType_Description")
            tableMapping.ColumnMappings.Add("LU_DataType_Precision", "LU_DataType_Precision")
            tableMapping.ColumnMappings.Add("LU_DataType_DefaultValue", "LU_DataType_DefaultValue")
            tableMapping.ColumnMappings.Add("LU_DataType_MinimumValue", "LU_DataType_MinimumValue")
            tableMapping.ColumnMappings.Add("LU_DataType_MaximumValue", "LU_DataType_MaximumValue")
            tableMapping.ColumnMappings.Add("LU_DataType_ValueLength", "LU_DataType_ValueLength")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [LU_DataType] WHERE (([LU_DataType_GUID] = @Original_LU_DataType_GUID"& _ 
                ") AND ((@IsNull_LU_DataType_Name = 1 AND [LU_DataType_Name] IS NULL) OR ([LU_Da"& _ 
                "taType_Name] = @Original_LU_DataType_Name)) AND ((@IsNull_LU_DataType_Descriptio"& _ 
                "n = 1 AND [LU_DataType_Description] IS NULL) OR ([LU_DataType_Description] = @Or"& _ 
                "iginal_LU_DataType_Description)) AND ([LU_DataType_Precision] = @Original_LU_Dat"& _ 
                "aType_Precision) AND ([LU_DataType_DefaultValue] = @Original_LU_DataType_Default"& _ 
                "Value) AND ([LU_DataType_MinimumValue] = @Original_LU_DataType_MinimumValue) AND"& _ 
                " ([LU_DataType_MaximumValue] = @Original_LU_DataType_MaximumValue) AND ([LU_Data"& _ 
                "Type_ValueLength] = @Original_LU_DataType_ValueLength))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [LU_DataType] ([LU_DataType_GUID], [LU_DataType_Name], [LU_DataType_D"& _ 
                "escription], [LU_DataType_Precision], [LU_DataType_DefaultValue], [LU_DataType_M"& _ 
                "inimumValue], [LU_DataType_MaximumValue], [LU_DataType_ValueLength]) VALUES (@LU"& _ 
                "_DataType_GUID, @LU_DataType_Name, @LU_DataType_Description, @LU_DataType_Precis"& _ 
                "ion, @LU_DataType_DefaultValue, @LU_DataType_MinimumValue, @LU_DataType_MaximumV"& _ 
                "alue, @LU_DataType_ValueLength);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT LU_DataType_GUID, LU_DataType_Name"& _ 
                ", LU_DataType_Description, LU_DataType_Precision, LU_DataType_DefaultValue, LU_D"& _ 
                "ataType_MinimumValue, LU_DataType_MaximumValue, LU_DataType_ValueLength FROM LU_"& _ 
                "DataType WHERE (LU_DataType_GUID = @LU_DataType_GUID) ORDER BY LU_DataType_Name"& _ 
                ""
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [LU_DataType] SET [LU_DataType_GUID] = @LU_DataType_GUID, [LU_DataType_Nam"& _ 
                "e] = @LU_DataType_Name, [LU_DataType_Description] = @LU_DataType_Description, [L"& _ 
                "U_DataType_Precision] = @LU_DataType_Precision, [LU_DataType_DefaultValue] = @L"& _ 
                "U_DataType_DefaultValue, [LU_DataType_MinimumValue] = @LU_DataType_MinimumValue,"& _ 
                " [LU_DataType_MaximumValue] = @LU_DataType_MaximumValue, [LU_DataType_ValueLengt"& _ 
                "h] = @LU_DataType_ValueLength WHERE (([LU_DataType_GUID] = @Original_LU_DataType"& _ 
                "_GUID) AND ((@IsNull_LU_DataType_Name = 1 AND [LU_DataType_Name] IS NULL) OR ([L"& _ 
                "U_DataType_Name] = @Original_LU_DataType_Name)) AND ((@IsNull_LU_DataType_Descrip"& _ 
                "tion = 1 AND [LU_DataType_Description] IS NULL) OR ([LU_DataType_Description] = "& _ 
                "@Original_LU_DataType_Description)) AND ([LU_DataType_Precision] = @Original_LU_"& _ 
                "DataType_Precision) AND ([LU_DataType_DefaultValue] = @Original_LU_DataType_Defa"& _ 
                "ultValue) AND ([LU_DataType_MinimumValue] = @Original_LU_DataType_MinimumValue) "& _ 
                "AND ([LU_DataType_MaximumValue] = @Original_LU_DataType_MaximumValue) AND ([LU_D"& _ 
                "ataType_ValueLength] = @Original_LU_DataType_ValueLength));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT LU_DataTy"& _ 
                "pe_GUID, LU_DataType_Name, LU_DataType_Description, LU_DataType_Precision, LU_Da"& _ 
                "taType_DefaultValue, LU_DataType_MinimumValue, LU_DataType_MaximumValue, LU_Data"& _ 
                "Type_ValueLength FROM LU_DataType WHERE (LU_DataType_GUID = @LU_DataType_GUID) O"& _ 
                "RDER BY LU_DataType_Name"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=dbserver.example\SQLEXPRESS;Initial Catalog=PELTALIN_PM_Empty;Integrated Secu"& _ 
                "rity=True"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     LU_DataType_GUID, LU_DataType_Name, LU_DataType_Description, LU_"& _ 
                "DataType_Precision, LU_DataType_DefaultValue, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      LU_Dat"& _ 
                "aType_MinimumValue, LU_DataType_MaximumValue, LU_DataType_ValueLength"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM"& _ 
                "         LU_DataType"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY LU_DataType_Name"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PMDataSet.LU_DataTypeDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As PMDataSet.LU_DataTypeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PMDataSet.LU_DataTypeDataTable = New PMDataSet.LU_DataTypeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PMDataSet.LU_DataTypeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PMDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "LU_DataType")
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
        Public Overloads Overridable Function Delete(ByVal Original_LU_DataType_GUID As System.Guid, ByVal Original_LU_DataType_Name As String, ByVal Original_LU_DataType_Description As String, ByVal Original_LU_DataType_Precision As Boolean, ByVal Original_LU_DataType_DefaultValue As Boolean, ByVal Original_LU_DataType_MinimumValue As Boolean, ByVal Original_LU_DataType_MaximumValue As Boolean, ByVal Original_LU_DataType_ValueLength As Boolean) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_LU_DataType_GUID,System.Guid)
            If (Original_LU_DataType_Name Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_LU_DataType_Name,String)
            End If
            If (Original_LU_DataType_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_LU_DataType_Description,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_LU_DataType_Precision,Boolean)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_LU_DataType_DefaultValue,Boolean)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_LU_DataType_MinimumValue,Boolean)
            Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_LU_DataType_MaximumValue,Boolean)
            Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_LU_DataType_ValueLength,Boolean)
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
        Public Overloads Overridable Function Insert(ByVal LU_DataType_GUID As System.Guid, ByVal LU_DataType_Name As String, ByVal LU_DataType_Description As String, ByVal LU_DataType_Precision As Boolean, ByVal LU_DataType_DefaultValue As Boolean, ByVal LU_DataType_MinimumValue As Boolean, ByVal LU_DataType_MaximumValue As Boolean, ByVal LU_DataType_ValueLength As Boolean) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(LU_DataType_GUID,System.Guid)
            If (LU_DataType_Name Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(LU_DataType_Name,String)
            End If
            If (LU_DataType_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(LU_DataType_Description,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LU_DataType_Precision,Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(LU_DataType_DefaultValue,Boolean)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(LU_DataType_MinimumValue,Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(LU_DataType_MaximumValue,Boolean)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(LU_DataType_ValueLength,Boolean)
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
        Public Overloads Overridable Function Update(ByVal LU_DataType_GUID As System.Guid, ByVal LU_DataType_Name As String, ByVal LU_DataType_Description As String, ByVal LU_DataType_Precision As Boolean, ByVal LU_DataType_DefaultValue As Boolean, ByVal LU_DataType_MinimumValue As Boolean, ByVal LU_DataType_MaximumValue As Boolean, ByVal LU_DataType_ValueLength As Boolean, ByVal Original_LU_DataType_GUID As System.Guid, ByVal Original_LU_DataType_Name As String, ByVal Original_LU_DataType_Description As String, ByVal Original_LU_DataType_Precision As Boolean, ByVal Original_LU_DataType_DefaultValue As Boolean, ByVal Original_LU_DataType_MinimumValue As Boolean, ByVal Original_LU_DataType_MaximumValue As Boolean, ByVal Original_LU_DataType_ValueLength As Boolean) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(LU_DataType_GUID,System.Guid)
            If (LU_DataType_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(LU_DataType_Name,String)
            End If
            If (LU_DataType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LU_DataType_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LU_DataType_Precision,Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(LU_DataType_DefaultValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(LU_DataType_MinimumValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LU_DataType_MaximumValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(LU_DataType_ValueLength,Boolean)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_LU_DataType_GUID,System.Guid)
            If (Original_LU_DataType_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_LU_DataType_Name,String)
            End If
            If (Original_LU_DataType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_LU_DataType_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_LU_DataType_Precision,Boolean)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_LU_DataType_DefaultValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_LU_DataType_MinimumValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_LU_DataType_MaximumValue,Boolean)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_LU_DataType_ValueLength,Boolean)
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
        Public Overloads Overridable Function Update(ByVal LU_DataType_Name As String, ByVal LU_DataType_Description As String, ByVal LU_DataType_Precision As Boolean, ByVal LU_DataType_DefaultValue As Boolean, ByVal LU_DataType_MinimumValue As Boolean, ByVal LU_DataType_MaximumValue As Boolean, ByVal LU_DataType_ValueLength As Boolean, ByVal Original_LU_DataType_GUID As System.Guid, ByVal Original_LU_DataType_Name As String, ByVal Original_LU_DataType_Description As String, ByVal Original_LU_DataType_Precision As Boolean, ByVal Original_LU_DataType_DefaultValue As Boolean, ByVal Original_LU_DataType_MinimumValue As Boolean, ByVal Original_LU_DataType_MaximumValue As Boolean, ByVal Original_LU_DataType_ValueLength As Boolean) As Integer
            Return Me.Update(Original_LU_DataType_GUID, LU_DataType_Name, LU_DataType_Description, LU_DataType_Precision, LU_DataType_DefaultValue, LU_DataType_MinimumValue, LU_DataType_MaximumValue, LU_DataType_ValueLength, Original_LU_DataType_GUID, Original_LU_DataType_Name, Original_LU_DataType_Description, Original_LU_DataType_Precision, Original_LU_DataType_DefaultValue, Original_LU_DataType_MinimumValue, Original_LU_DataType_MaximumValue, Original_LU_DataType_ValueLength)
        End Function
    End Class
    
End Namespace
