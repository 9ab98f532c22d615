Option Strict Off
Option Explicit On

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
    Public Class LU_ShapeTableAdapter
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
            tableMapping.DataSetTable = "LU_Shape"
            tableMapping.ColumnMappings.Add("LU_Shape_GUID", "LU_Shape_GUID")
            tableMapping.ColumnMappings.Add("LU_Shape_Name", "LU_Shape_Name")
            tableMapping.ColumnMappings.Add("LU_Shape_Shape", "LU_Shape_Shape")
            tableMapping.ColumnMappings.Add("LU_Shape_bLength", "LU_Shape_bLength")
            tableMapping.ColumnMappings.Add("LU_Shape_bWidth", "LU_Shape_bWidth")
            tableMapping.ColumnMappings.Add("LU_Shape_bRadius", "LU_Shape_bRadius")
            tableMapping.ColumnMappings.Add("LU_Shape_bHeight", "LU_Shape_bHeight")
            tableMapping.ColumnMappings.Add("LU_Shape_Description", "LU_Shape_Description")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [LU_Shape] WHERE (([LU_Shape_GUID] = @Original_LU_Shape_GUID) AND (["& _ 
                "LU_Shape_Name] = @Original_LU_Shape_Name) AND ((@IsNull_LU_Shape_Shape = 1 AND ["& _ 
                "LU_Shape_Shape] IS NULL) OR ([LU_Shape_Shape] = @Original_LU_Shape_Shape)) AND (["& _ 
                "LU_Shape_bLength] = @Original_LU_Shape_bLength) AND ([LU_Shape_bWidth] = @Origina"& _ 
                "l_LU_Shape_bWidth) AND ([LU_Shape_bRadius] = @Original_LU_Shape_bRadius) AND ([L"& _ 
                "U_Shape_bHeight] = @Original_LU_Shape_bHeight) AND ((@IsNull_LU_Shape_Description"& _ 
                " = 1 AND [LU_Shape_Description] IS NULL) OR ([LU_Shape_Description] = @Original_"& _ 
                "LU_Shape_Description)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_Shape_Shape", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Shape", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bLength", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bWidth", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bWidth", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bRadius", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bRadius", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bHeight", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bHeight", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_Shape_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [LU_Shape] ([LU_Shape_GUID], [LU_Shape_Name], [LU_Shape_Shape], [LU_S"& _ 
                "hape_bLength], [LU_Shape_bWidth], [LU_Shape_bRadius], [LU_Shape_bHeight], [LU_Sh"& _ 
                "ape_Description]) VALUES (@LU_Shape_GUID, @LU_Shape_Name, @LU_Shape_Shape, @LU_S"& _ 
                "hape_bLength, @LU_Shape_bWidth, @LU_Shape_bRadius, @LU_Shape_bHeight, @LU_Shape_"& _ 
                "Description);"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Shape", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bLength", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bWidth", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bWidth", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bRadius", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bRadius", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bHeight", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bHeight", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [LU_Shape] SET [LU_Shape_GUID] = @LU_Shape_GUID, [LU_Shape_Name] = @LU_Sha"& _ 
                "pe_Name, [LU_Shape_Shape] = @LU_Shape_Shape, [LU_Shape_bLength] = @LU_Shape_bLeng"& _ 
                "th, [LU_Shape_bWidth] = @LU_Shape_bWidth, [LU_Shape_bRadius] = @LU_Shape_bRadius,"& _ 
                " [LU_Shape_bHeight] = @LU_Shape_bHeight, [LU_Shape_Description] = @LU_Shape_Desc"& _ 
                "ription WHERE (([LU_Shape_GUID] = @Original_LU_Shape_GUID) AND ([LU_Shape_Name] ="& _ 
                " @Original_LU_Shape_Name) AND ((@IsNull_LU_Shape_Shape = 1 AND [LU_Shape_Shape] "& _ 
                "IS NULL) OR ([LU_Shape_Shape] = @Original_LU_Shape_Shape)) AND ([LU_Shape_bLength"& _ 
                "] = @Original_LU_Shape_bLength) AND ([LU_Shape_bWidth] = @Original_LU_Shape_bWid"& _ 
                "th) AND ([LU_Shape_bRadius] = @Original_LU_Shape_bRadius) AND ([LU_Shape_bHeight]"& _ 
                " = @Original_LU_Shape_bHeight) AND ((@IsNull_LU_Shape_Description = 1 AND [LU_Sh"& _ 
                "ape_Description] IS NULL) OR ([LU_Shape_Description] = @Original_LU_Shape_Descrip"& _ 
                "tion)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT LU_Shape_GUID, LU_Shape_Name, LU_Shape_Shape, LU_Shape"& _ 
                "_bLength, LU_Shape_bWidth, LU_Shape_bRadius, LU_Shape_bHeight, LU_Shape_Descripti"& _ 
                "on FROM LU_Shape WHERE (LU_Shape_GUID = @LU_Shape_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Shape", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bLength", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bWidth", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bWidth", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bRadius", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bRadius", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_bHeight", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bHeight", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_Shape_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_Shape_Shape", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Shape", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Shape", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bLength", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bWidth", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bWidth", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bRadius", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bRadius", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_bHeight", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_bHeight", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_Shape_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_Shape_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_Shape_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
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
            Me._commandCollection(0).CommandText = "SELECT " & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_GUID]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_Name]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_Shape]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_bLength]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_bWidth]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_bRadius]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_bHeight]," & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        Global.Microsoft.VisualBasic.ChrW(9) & "[LU_Shape_Description]" & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & _ 
                        "FROM " & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "LU_Shape"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.LU_ShapeDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As PELTALINExportImport.LU_ShapeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.LU_ShapeDataTable = New PELTALINExportImport.LU_ShapeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.LU_ShapeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "LU_Shape")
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
        Public Overloads Overridable Function Delete(ByVal Original_LU_Shape_GUID As System.Guid, ByVal Original_LU_Shape_Name As String, ByVal Original_LU_Shape_Shape As String, ByVal Original_LU_Shape_bLength As Boolean, ByVal Original_LU_Shape_bWidth As Boolean, ByVal Original_LU_Shape_bRadius As Boolean, ByVal Original_LU_Shape_bHeight As Boolean, ByVal Original_LU_Shape_Description As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_LU_Shape_GUID,System.Guid)
            If (Original_LU_Shape_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LU_Shape_Name")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_LU_Shape_Name,String)
            End If
            If (Original_LU_Shape_Shape Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_LU_Shape_Shape,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_LU_Shape_bLength,Boolean)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_LU_Shape_bWidth,Boolean)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_LU_Shape_bRadius,Boolean)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_LU_Shape_bHeight,Boolean)
            If (Original_LU_Shape_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_LU_Shape_Description,String)
            End If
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
        Public Overloads Overridable Function Insert(ByVal LU_Shape_GUID As System.Guid, ByVal LU_Shape_Name As String, ByVal LU_Shape_Shape As String, ByVal LU_Shape_bLength As Boolean, ByVal LU_Shape_bWidth As Boolean, ByVal LU_Shape_bRadius As Boolean, ByVal LU_Shape_bHeight As Boolean, ByVal LU_Shape_Description As String) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(LU_Shape_GUID,System.Guid)
            If (LU_Shape_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("LU_Shape_Name")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(LU_Shape_Name,String)
            End If
            If (LU_Shape_Shape Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(LU_Shape_Shape,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LU_Shape_bLength,Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(LU_Shape_bWidth,Boolean)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(LU_Shape_bRadius,Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(LU_Shape_bHeight,Boolean)
            If (LU_Shape_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(LU_Shape_Description,String)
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal LU_Shape_GUID As System.Guid, ByVal LU_Shape_Name As String, ByVal LU_Shape_Shape As String, ByVal LU_Shape_bLength As Boolean, ByVal LU_Shape_bWidth As Boolean, ByVal LU_Shape_bRadius As Boolean, ByVal LU_Shape_bHeight As Boolean, ByVal LU_Shape_Description As String, ByVal Original_LU_Shape_GUID As System.Guid, ByVal Original_LU_Shape_Name As String, ByVal Original_LU_Shape_Shape As String, ByVal Original_LU_Shape_bLength As Boolean, ByVal Original_LU_Shape_bWidth As Boolean, ByVal Original_LU_Shape_bRadius As Boolean, ByVal Original_LU_Shape_bHeight As Boolean, ByVal Original_LU_Shape_Description As String) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(LU_Shape_GUID,System.Guid)
            If (LU_Shape_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("LU_Shape_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(LU_Shape_Name,String)
            End If
            If (LU_Shape_Shape Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LU_Shape_Shape,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LU_Shape_bLength,Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(LU_Shape_bWidth,Boolean)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(LU_Shape_bRadius,Boolean)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LU_Shape_bHeight,Boolean)
            If (LU_Shape_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(LU_Shape_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_LU_Shape_GUID,System.Guid)
            If (Original_LU_Shape_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LU_Shape_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_LU_Shape_Name,String)
            End If
            If (Original_LU_Shape_Shape Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_LU_Shape_Shape,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_LU_Shape_bLength,Boolean)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_LU_Shape_bWidth,Boolean)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_LU_Shape_bRadius,Boolean)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_LU_Shape_bHeight,Boolean)
            If (Original_LU_Shape_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_LU_Shape_Description,String)
            End If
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
        Public Overloads Overridable Function Update(ByVal LU_Shape_Name As String, ByVal LU_Shape_Shape As String, ByVal LU_Shape_bLength As Boolean, ByVal LU_Shape_bWidth As Boolean, ByVal LU_Shape_bRadius As Boolean, ByVal LU_Shape_bHeight As Boolean, ByVal LU_Shape_Description As String, ByVal Original_LU_Shape_GUID As System.Guid, ByVal Original_LU_Shape_Name As String, ByVal Original_LU_Shape_Shape As String, ByVal Original_LU_Shape_bLength As Boolean, ByVal Original_LU_Shape_bWidth As Boolean, ByVal Original_LU_Shape_bRadius As Boolean, ByVal Original_LU_Shape_bHeight As Boolean, ByVal Original_LU_Shape_Description As String) As Integer
            Return Me.Update(Original_LU_Shape_GUID, LU_Shape_Name, LU_Shape_Shape, LU_Shape_bLength, LU_Shape_bWidth, LU_Shape_bRadius, LU_Shape_bHeight, LU_Shape_Description, Original_LU_Shape_GUID, Original_LU_Shape_Name, Original_LU_Shape_Shape, Original_LU_Shape_bLength, Original_LU_Shape_bWidth, Original_LU_Shape_bRadius, Original_LU_Shape_bHeight, Original_LU_Shape_Description)
        End Function
        
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Me.Adapter
        End Function
        
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                If Not IsNothing(Me.Adapter.UpdateCommand.Transaction) Then Return Me.Adapter.UpdateCommand.Transaction
                If Not IsNothing(Me.Adapter.InsertCommand.Transaction) Then Return Me.Adapter.InsertCommand.Transaction
                If Not IsNothing(Me.Adapter.DeleteCommand.Transaction) Then Return Me.Adapter.DeleteCommand.Transaction
                If Not IsNothing(Me.Adapter.SelectCommand) AndAlso Not IsNothing(Me.Adapter.SelectCommand.Transaction) Then Return Me.Adapter.SelectCommand.Transaction
                Return Nothing
            End Get
            Set(ByVal value As System.Data.SqlClient.SqlTransaction)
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
