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
    Public Class SampleAttributeCodeTableAdapter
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
            tableMapping.DataSetTable = "SampleAttributeCode"
            tableMapping.ColumnMappings.Add("SampleAttributeCode_GUID", "SampleAttributeCode_GUID")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_SampleAttribute_GUID", "SampleAttributeCode_SampleAttribute_GUID")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_Code", "SampleAttributeCode_Code")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_Text", "SampleAttributeCode_Text")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_Active", "SampleAttributeCode_Active")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_Order", "SampleAttributeCode_Order")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_Description", "SampleAttributeCode_Description")
            tableMapping.ColumnMappings.Add("SampleAttributeCode_SampleAttribute_ID", "SampleAttributeCode_SampleAttribute_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [SampleAttributeCode] WHERE (([SampleAttributeCode_GUID] = @Original_"& _ 
                "SampleAttributeCode_GUID) AND ([SampleAttributeCode_SampleAttribute_GUID] = @Ori"& _ 
                "ginal_SampleAttributeCode_SampleAttribute_GUID) AND ((@IsNull_SampleAttributeCod"& _ 
                "e_Code = 1 AND [SampleAttributeCode_Code] IS NULL) OR ([SampleAttributeCode_Code"& _ 
                "] = @Original_SampleAttributeCode_Code)) AND ((@IsNull_SampleAttributeCode_Text "& _ 
                "= 1 AND [SampleAttributeCode_Text] IS NULL) OR ([SampleAttributeCode_Text] = @Or"& _ 
                "iginal_SampleAttributeCode_Text)) AND ([SampleAttributeCode_Active] = @Original_"& _ 
                "SampleAttributeCode_Active) AND ((@IsNull_SampleAttributeCode_Order = 1 AND [Sam"& _ 
                "pleAttributeCode_Order] IS NULL) OR ([SampleAttributeCode_Order] = @Original_Sam"& _ 
                "pleAttributeCode_Order)) AND ((@IsNull_SampleAttributeCode_Description = 1 AND ["& _ 
                "SampleAttributeCode_Description] IS NULL) OR ([SampleAttributeCode_Description] ="& _ 
                " @Original_SampleAttributeCode_Description)) AND ([SampleAttributeCode_SampleAtt"& _ 
                "ribute_ID] = @Original_SampleAttributeCode_SampleAttribute_ID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Code", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Text", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Text", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Active", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Active", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Order", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_SampleAttribute_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SampleAttributeCode] ([SampleAttributeCode_GUID], [SampleAttributeCo"& _ 
                "de_SampleAttribute_GUID], [SampleAttributeCode_Code], [SampleAttributeCode_Text]"& _ 
                ", [SampleAttributeCode_Active], [SampleAttributeCode_Order], [SampleAttributeCod"& _ 
                "e_Description], [SampleAttributeCode_SampleAttribute_ID]) VALUES (@SampleAttribu"& _ 
                "teCode_GUID, @SampleAttributeCode_SampleAttribute_GUID, @SampleAttributeCode_Cod"& _ 
                "e, @SampleAttributeCode_Text, @SampleAttributeCode_Active, @SampleAttributeCode_"& _ 
                "Order, @SampleAttributeCode_Description, @SampleAttributeCode_SampleAttribute_ID"& _ 
                ");"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SampleAttributeCode_GUID, SampleAttributeCode_Sample"& _ 
                "Attribute_GUID, SampleAttributeCode_Code, SampleAttributeCode_Text, SampleAttrib"& _ 
                "uteCode_Active, SampleAttributeCode_Order, SampleAttributeCode_Description, Samp"& _ 
                "leAttributeCode_SampleAttribute_ID FROM SampleAttributeCode WHERE (SampleAttribu"& _ 
                "teCode_GUID = @SampleAttributeCode_GUID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Text", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Active", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Active", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_SampleAttribute_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_ID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [SampleAttributeCode] SET [SampleAttributeCode_GUID] = @SampleAttributeCo"& _ 
                "de_GUID, [SampleAttributeCode_SampleAttribute_GUID] = @SampleAttributeCode_Sampl"& _ 
                "eAttribute_GUID, [SampleAttributeCode_Code] = @SampleAttributeCode_Code, [Sample"& _ 
                "AttributeCode_Text] = @SampleAttributeCode_Text, [SampleAttributeCode_Active] = "& _ 
                "@SampleAttributeCode_Active, [SampleAttributeCode_Order] = @SampleAttributeCode_"& _ 
                "Order, [SampleAttributeCode_Description] = @SampleAttributeCode_Description, [Sa"& _ 
                "mpleAttributeCode_SampleAttribute_ID] = @SampleAttributeCode_SampleAttribute_ID "& _ 
                "WHERE (([SampleAttributeCode_GUID] = @Original_SampleAttributeCode_GUID) AND (["& _ 
                "SampleAttributeCode_SampleAttribute_GUID] = @Original_SampleAttributeCode_Sample"& _ 
                "Attribute_GUID) AND ((@IsNull_SampleAttributeCode_Code = 1 AND [SampleAttribute"& _ 
                "Code_Code] IS NULL) OR ([SampleAttributeCode_Code] = @Original_SampleAttributeCo"& _ 
                "de_Code)) AND ((@IsNull_SampleAttributeCode_Text = 1 AND [SampleAttributeCode_Te"& _ 
                "xt] IS NULL) OR ([SampleAttributeCode_Text] = @Original_SampleAttributeCode_Text"& _ 
                ")) AND ([SampleAttributeCode_Active] = @Original_SampleAttributeCode_Active) AND"& _ 
                " ((@IsNull_SampleAttributeCode_Order = 1 AND [SampleAttributeCode_Order] IS NULL"& _ 
                ") OR ([SampleAttributeCode_Order] = @Original_SampleAttributeCode_Order)) AND (("& _ 
                "@IsNull_SampleAttributeCode_Description = 1 AND [SampleAttributeCode_Description]"& _ 
                " IS NULL) OR ([SampleAttributeCode_Description] = @Original_SampleAttributeCode_"& _ 
                "Description)) AND ([SampleAttributeCode_SampleAttribute_ID] = @Original_SampleAt"& _ 
                "tributeCode_SampleAttribute_ID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SampleAttributeCode_G"& _ 
                "UID, SampleAttributeCode_SampleAttribute_GUID, SampleAttributeCode_Code, SampleA"& _ 
                "ttributeCode_Text, SampleAttributeCode_Active, SampleAttributeCode_Order, Sample"& _ 
                "AttributeCode_Description, SampleAttributeCode_SampleAttribute_ID FROM SampleAtt"& _ 
                "ributeCode WHERE (SampleAttributeCode_GUID = @SampleAttributeCode_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Text", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Active", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Active", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAttributeCode_SampleAttribute_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_ID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Code", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Text", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Text", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Text", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Active", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Active", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Order", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Order", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleAttributeCode_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_Description", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleAttributeCode_SampleAttribute_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleAttributeCode_SampleAttribute_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_DALRADEXConnectionString1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        SampleAttributeCode_GUID, SampleAttributeCode_SampleAttribute_"& _ 
                "GUID, SampleAttributeCode_Code, SampleAttributeCode_Text, SampleAttributeCode_Ac"& _ 
                "tive, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         SampleAttributeCode_Order, SampleAttributeCo"& _ 
                "de_Description, SampleAttributeCode_SampleAttribute_ID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM           "& _ 
                " SampleAttributeCode"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overridable Overloads Function Fill(ByVal dataTable As PELTALINExportImport.SampleAttributeCodeDataTable) As Integer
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
        Public Overridable Overloads Function GetData() As PELTALINExportImport.SampleAttributeCodeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.SampleAttributeCodeDataTable = New PELTALINExportImport.SampleAttributeCodeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataTable As PELTALINExportImport.SampleAttributeCodeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "SampleAttributeCode")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overridable Overloads Function Delete(ByVal Original_SampleAttributeCode_GUID As System.Guid, ByVal Original_SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal Original_SampleAttributeCode_Code As String, ByVal Original_SampleAttributeCode_Text As String, ByVal Original_SampleAttributeCode_Active As Boolean, ByVal Original_SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal Original_SampleAttributeCode_Description As String, ByVal Original_SampleAttributeCode_SampleAttribute_ID As Integer) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_SampleAttributeCode_GUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_SampleAttributeCode_SampleAttribute_GUID,System.Guid)
            If (Original_SampleAttributeCode_Code Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_SampleAttributeCode_Code,String)
            End If
            If (Original_SampleAttributeCode_Text Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_SampleAttributeCode_Text,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_SampleAttributeCode_Active,Boolean)
            If (Original_SampleAttributeCode_Order.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_SampleAttributeCode_Order.Value,Double)
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (Original_SampleAttributeCode_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_SampleAttributeCode_Description,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_SampleAttributeCode_SampleAttribute_ID,Integer)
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
        Public Overridable Overloads Function Insert(ByVal SampleAttributeCode_GUID As System.Guid, ByVal SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal SampleAttributeCode_Code As String, ByVal SampleAttributeCode_Text As String, ByVal SampleAttributeCode_Active As Boolean, ByVal SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal SampleAttributeCode_Description As String, ByVal SampleAttributeCode_SampleAttribute_ID As Integer) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(SampleAttributeCode_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(SampleAttributeCode_SampleAttribute_GUID,System.Guid)
            If (SampleAttributeCode_Code Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(SampleAttributeCode_Code,String)
            End If
            If (SampleAttributeCode_Text Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(SampleAttributeCode_Text,String)
            End If
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(SampleAttributeCode_Active,Boolean)
            If (SampleAttributeCode_Order.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(SampleAttributeCode_Order.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (SampleAttributeCode_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(SampleAttributeCode_Description,String)
            End If
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(SampleAttributeCode_SampleAttribute_ID,Integer)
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
        Public Overridable Overloads Function Update(ByVal SampleAttributeCode_GUID As System.Guid, ByVal SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal SampleAttributeCode_Code As String, ByVal SampleAttributeCode_Text As String, ByVal SampleAttributeCode_Active As Boolean, ByVal SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal SampleAttributeCode_Description As String, ByVal SampleAttributeCode_SampleAttribute_ID As Integer, ByVal Original_SampleAttributeCode_GUID As System.Guid, ByVal Original_SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal Original_SampleAttributeCode_Code As String, ByVal Original_SampleAttributeCode_Text As String, ByVal Original_SampleAttributeCode_Active As Boolean, ByVal Original_SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal Original_SampleAttributeCode_Description As String, ByVal Original_SampleAttributeCode_SampleAttribute_ID As Integer) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(SampleAttributeCode_GUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(SampleAttributeCode_SampleAttribute_GUID,System.Guid)
            If (SampleAttributeCode_Code Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(SampleAttributeCode_Code,String)
            End If
            If (SampleAttributeCode_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(SampleAttributeCode_Text,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(SampleAttributeCode_Active,Boolean)
            If (SampleAttributeCode_Order.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(SampleAttributeCode_Order.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (SampleAttributeCode_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(SampleAttributeCode_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(SampleAttributeCode_SampleAttribute_ID,Integer)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_SampleAttributeCode_GUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_SampleAttributeCode_SampleAttribute_GUID,System.Guid)
            If (Original_SampleAttributeCode_Code Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_SampleAttributeCode_Code,String)
            End If
            If (Original_SampleAttributeCode_Text Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_SampleAttributeCode_Text,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_SampleAttributeCode_Active,Boolean)
            If (Original_SampleAttributeCode_Order.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_SampleAttributeCode_Order.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            If (Original_SampleAttributeCode_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Original_SampleAttributeCode_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_SampleAttributeCode_SampleAttribute_ID,Integer)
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
        Public Overridable Overloads Function Update(ByVal SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal SampleAttributeCode_Code As String, ByVal SampleAttributeCode_Text As String, ByVal SampleAttributeCode_Active As Boolean, ByVal SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal SampleAttributeCode_Description As String, ByVal SampleAttributeCode_SampleAttribute_ID As Integer, ByVal Original_SampleAttributeCode_GUID As System.Guid, ByVal Original_SampleAttributeCode_SampleAttribute_GUID As System.Guid, ByVal Original_SampleAttributeCode_Code As String, ByVal Original_SampleAttributeCode_Text As String, ByVal Original_SampleAttributeCode_Active As Boolean, ByVal Original_SampleAttributeCode_Order As Global.System.Nullable(Of Double), ByVal Original_SampleAttributeCode_Description As String, ByVal Original_SampleAttributeCode_SampleAttribute_ID As Integer) As Integer
            Return Me.Update(Original_SampleAttributeCode_GUID, SampleAttributeCode_SampleAttribute_GUID, SampleAttributeCode_Code, SampleAttributeCode_Text, SampleAttributeCode_Active, SampleAttributeCode_Order, SampleAttributeCode_Description, SampleAttributeCode_SampleAttribute_ID, Original_SampleAttributeCode_GUID, Original_SampleAttributeCode_SampleAttribute_GUID, Original_SampleAttributeCode_Code, Original_SampleAttributeCode_Text, Original_SampleAttributeCode_Active, Original_SampleAttributeCode_Order, Original_SampleAttributeCode_Description, Original_SampleAttributeCode_SampleAttribute_ID)
        End Function
        
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Me.Adapter
        End Function
        
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                If Not IsNothing(Me.Adapter.UpdateCommand.Transaction) Then
                    Return Me.Adapter.UpdateCommand.Transaction
                ElseIf Not IsNothing(Me.Adapter.InsertCommand.Transaction) Then
                    Return Me.Adapter.InsertCommand.Transaction
                ElseIf Not IsNothing(Me.Adapter.DeleteCommand.Transaction) Then
                    Return Me.Adapter.DeleteCommand.Transaction
                ElseIf Not IsNothing(Me.Adapter.SelectCommand) AndAlso Not IsNothing(Me.Adapter.SelectCommand.Transaction) Then
                    Return Me.Adapter.SelectCommand.Transaction
                Else
                    Return Nothing
                End If
            End Get
            Set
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
