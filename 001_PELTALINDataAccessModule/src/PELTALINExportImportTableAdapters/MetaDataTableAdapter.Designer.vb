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
    Public Class MetaDataTableAdapter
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
            tableMapping.DataSetTable = "MetaData"
            tableMapping.ColumnMappings.Add("MetaData_GUID", "MetaData_GUID")
            tableMapping.ColumnMappings.Add("MetaData_ProjectUnit_GUID", "MetaData_ProjectUnit_GUID")
            tableMapping.ColumnMappings.Add("MetaData_Code", "MetaData_Code")
            tableMapping.ColumnMappings.Add("MetaData_Name", "MetaData_Name")
            tableMapping.ColumnMappings.Add("MetaData_BurnPrescribe", "MetaData_BurnPrescribe")
            tableMapping.ColumnMappings.Add("MetaData_ManageObj", "MetaData_ManageObj")
            tableMapping.ColumnMappings.Add("MetaData_MonitoringObj", "MetaData_MonitoringObj")
            tableMapping.ColumnMappings.Add("MetaData_ObjVar", "MetaData_ObjVar")
            tableMapping.ColumnMappings.Add("MetaData_PysDesc", "MetaData_PysDesc")
            tableMapping.ColumnMappings.Add("MetaData_BioDesc", "MetaData_BioDesc")
            tableMapping.ColumnMappings.Add("MetaData_RejectCriteria", "MetaData_RejectCriteria")
            tableMapping.ColumnMappings.Add("MetaData_FieldInst", "MetaData_FieldInst")
            tableMapping.ColumnMappings.Add("MetaData_Date", "MetaData_Date")
            tableMapping.ColumnMappings.Add("MetaData_Comment", "MetaData_Comment")
            tableMapping.ColumnMappings.Add("MetaData_HyperlinkDocs", "MetaData_HyperlinkDocs")
            tableMapping.ColumnMappings.Add("MetaData_lock", "MetaData_lock")
            tableMapping.ColumnMappings.Add("MetaData_Original_GUID", "MetaData_Original_GUID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [MetaData] WHERE (([MetaData_GUID] = @Original_MetaData_GUID) AND ((@I"& _ 
                "sNull_MetaData_Original_GUID = 1 AND [MetaData_Original_GUID] IS NULL) OR ([Meta"& _ 
                "Data_Original_GUID] = @Original_MetaData_Original_GUID)) AND ([MetaData_ProjectU"& _ 
                "nit_GUID] = @Original_MetaData_ProjectUnit_GUID) AND ((@IsNull_MetaData_Code = 1"& _ 
                " AND [MetaData_Code] IS NULL) OR ([MetaData_Code] = @Original_MetaData_Code)) AN"& _ 
                "D ((@IsNull_MetaData_Name = 1 AND [MetaData_Name] IS NULL) OR ([MetaData_Name] ="& _ 
                " @Original_MetaData_Name)) AND ((@IsNull_MetaData_Date = 1 AND [MetaData_Date] I"& _ 
                "S NULL) OR ([MetaData_Date] = @Original_MetaData_Date)) AND ((@IsNull_MetaData_H"& _ 
                "yperlinkDocs = 1 AND [MetaData_HyperlinkDocs] IS NULL) OR ([MetaData_HyperlinkDo"& _ 
                "cs] = @Original_MetaData_HyperlinkDocs)) AND ((@IsNull_MetaData_lock = 1 AND [Me"& _ 
                "taData_lock] IS NULL) OR ([MetaData_lock] = @Original_MetaData_lock)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Original_GUID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ProjectUnit_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Code", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Date", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_lock", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_lock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [MetaData] ([MetaData_GUID], [MetaData_Original_GUID], [MetaData_Proj"& _ 
                "ectUnit_GUID], [MetaData_Code], [MetaData_Name], [MetaData_BurnPrescribe], [Meta"& _ 
                "Data_ManageObj], [MetaData_MonitoringObj], [MetaData_ObjVar], [MetaData_PysDesc]"& _ 
                ", [MetaData_BioDesc], [MetaData_RejectCriteria], [MetaData_FieldInst], [MetaData"& _ 
                "_Date], [MetaData_Comment], [MetaData_HyperlinkDocs], [MetaData_lock]) VALUES (@"& _ 
                "MetaData_GUID, @MetaData_Original_GUID, @MetaData_ProjectUnit_GUID, @MetaData_Co"& _ 
                "de, @MetaData_Name, @MetaData_BurnPrescribe, @MetaData_ManageObj, @MetaData_Moni"& _ 
                "toringObj, @MetaData_ObjVar, @MetaData_PysDesc, @MetaData_BioDesc, @MetaData_Rej"& _ 
                "ectCriteria, @MetaData_FieldInst, @MetaData_Date, @MetaData_Comment, @MetaData_H"& _ 
                "yperlinkDocs, @MetaData_lock);"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ProjectUnit_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_BurnPrescribe", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_BurnPrescribe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ManageObj", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ManageObj", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_MonitoringObj", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_MonitoringObj", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ObjVar", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ObjVar", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_PysDesc", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_PysDesc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_BioDesc", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_BioDesc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_RejectCriteria", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_RejectCriteria", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_FieldInst", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_FieldInst", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Comment", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_lock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [MetaData] SET [MetaData_GUID] = @MetaData_GUID, [MetaData_Original_GUID] ="& _ 
                " @MetaData_Original_GUID, [MetaData_ProjectUnit_GUID] = @MetaData_ProjectUnit_GU"& _ 
                "ID, [MetaData_Code] = @MetaData_Code, [MetaData_Name] = @MetaData_Name, [MetaDat"& _ 
                "a_BurnPrescribe] = @MetaData_BurnPrescribe, [MetaData_ManageObj] = @MetaData_Man"& _ 
                "ageObj, [MetaData_MonitoringObj] = @MetaData_MonitoringObj, [MetaData_ObjVar] = "& _ 
                "@MetaData_ObjVar, [MetaData_PysDesc] = @MetaData_PysDesc, [MetaData_BioDesc] = @"& _ 
                "MetaData_BioDesc, [MetaData_RejectCriteria] = @MetaData_RejectCriteria, [MetaDat"& _ 
                "a_FieldInst] = @MetaData_FieldInst, [MetaData_Date] = @MetaData_Date, [MetaData_"& _ 
                "Comment] = @MetaData_Comment, [MetaData_HyperlinkDocs] = @MetaData_HyperlinkDocs"& _ 
                ", [MetaData_lock] = @MetaData_lock WHERE (([MetaData_GUID] = @Original_MetaData_"& _ 
                "GUID) AND ((@IsNull_MetaData_Original_GUID = 1 AND [MetaData_Original_GUID] IS N"& _ 
                "ULL) OR ([MetaData_Original_GUID] = @Original_MetaData_Original_GUID)) AND ([Met"& _ 
                "aData_ProjectUnit_GUID] = @Original_MetaData_ProjectUnit_GUID) AND ((@IsNull_Met"& _ 
                "aData_Code = 1 AND [MetaData_Code] IS NULL) OR ([MetaData_Code] = @Original_Meta"& _ 
                "Data_Code)) AND ((@IsNull_MetaData_Name = 1 AND [MetaData_Name] IS NULL) OR ([Me"& _ 
                "taData_Name] = @Original_MetaData_Name)) AND ((@IsNull_MetaData_Date = 1 AND [Me"& _ 
                "taData_Date] IS NULL) OR ([MetaData_Date] = @Original_MetaData_Date)) AND ((@IsN"& _ 
                "ull_MetaData_HyperlinkDocs = 1 AND [MetaData_HyperlinkDocs] IS NULL) OR ([MetaDa"& _ 
                "ta_HyperlinkDocs] = @Original_MetaData_HyperlinkDocs)) AND ((@IsNull_MetaData_lo"& _ 
                "ck = 1 AND [MetaData_lock] IS NULL) OR ([MetaData_lock] = @Original_MetaData_loc"& _ 
                "k)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT MetaData_GUID, Meta"& _ 
                "Data_Original_GUID, MetaData_ProjectUnit_GUID, MetaData_Code, MetaData_Name, Met"& _ 
                "aData_BurnPrescribe, MetaData_ManageObj, MetaData_MonitoringObj, MetaData_ObjVar"& _ 
                ", MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCriteria, MetaData_FieldIns"& _ 
                "t, MetaData_Date, MetaData_Comment, Metadata_HyperlinkDocs, MetaData_lock FROM M"& _ 
                "etaData WHERE (MetaData_GUID = @MetaData_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ProjectUnit_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_BurnPrescribe", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_BurnPrescribe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ManageObj", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ManageObj", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_MonitoringObj", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_MonitoringObj", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_ObjVar", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ObjVar", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_PysDesc", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_PysDesc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_BioDesc", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_BioDesc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_RejectCriteria", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_RejectCriteria", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_FieldInst", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_FieldInst", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_Comment", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MetaData_lock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Original_GUID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Original_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_ProjectUnit_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Code", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Code", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_Date", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_HyperlinkDocs", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_HyperlinkDocs", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MetaData_lock", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MetaData_lock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MetaData_lock", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_DALRADEXConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT MetaData_GUID,MetaData_Original_GUID, MetaData_ProjectUnit_GUID, MetaData_"& _ 
                "Code, MetaData_Name, MetaData_BurnPrescribe, MetaData_ManageObj, MetaData_Monito"& _ 
                "ringObj, MetaData_ObjVar, MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCri"& _ 
                "teria, MetaData_FieldInst, MetaData_Date, MetaData_Comment,MetaData_HyperlinkDoc"& _ 
                "s,MetaData_lock FROM MetaData"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.MetaDataDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As PELTALINExportImport.MetaDataDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.MetaDataDataTable = New PELTALINExportImport.MetaDataDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.MetaDataDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "MetaData")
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
        Public Overloads Overridable Function Delete(ByVal Original_MetaData_GUID As System.Guid, ByVal Original_MetaData_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal Original_MetaData_ProjectUnit_GUID As System.Guid, ByVal Original_MetaData_Code As String, ByVal Original_MetaData_Name As String, ByVal Original_MetaData_Date As Global.System.Nullable(Of Date), ByVal Original_MetaData_HyperlinkDocs As String, ByVal Original_MetaData_lock As Global.System.Nullable(Of Boolean)) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_MetaData_GUID,System.Guid)
            If (Original_MetaData_Original_GUID.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_MetaData_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_MetaData_ProjectUnit_GUID,System.Guid)
            If (Original_MetaData_Code Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_MetaData_Code,String)
            End If
            If (Original_MetaData_Name Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_MetaData_Name,String)
            End If
            If (Original_MetaData_Date.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_MetaData_Date.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (Original_MetaData_HyperlinkDocs Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MetaData_HyperlinkDocs")
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_MetaData_HyperlinkDocs,String)
            End If
            If (Original_MetaData_lock.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_MetaData_lock.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(13).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function Insert(ByVal MetaData_GUID As System.Guid, ByVal MetaData_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal MetaData_ProjectUnit_GUID As System.Guid, ByVal MetaData_Code As String, ByVal MetaData_Name As String, ByVal MetaData_BurnPrescribe As String, ByVal MetaData_ManageObj As String, ByVal MetaData_MonitoringObj As String, ByVal MetaData_ObjVar As String, ByVal MetaData_PysDesc As String, ByVal MetaData_BioDesc As String, ByVal MetaData_RejectCriteria As String, ByVal MetaData_FieldInst As String, ByVal MetaData_Date As Global.System.Nullable(Of Date), ByVal MetaData_Comment As String, ByVal MetaData_HyperlinkDocs As String, ByVal MetaData_lock As Global.System.Nullable(Of Boolean)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(MetaData_GUID,System.Guid)
            If (MetaData_Original_GUID.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(MetaData_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(MetaData_ProjectUnit_GUID,System.Guid)
            If (MetaData_Code Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(MetaData_Code,String)
            End If
            If (MetaData_Name Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(MetaData_Name,String)
            End If
            If (MetaData_BurnPrescribe Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(MetaData_BurnPrescribe,String)
            End If
            If (MetaData_ManageObj Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(MetaData_ManageObj,String)
            End If
            If (MetaData_MonitoringObj Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(MetaData_MonitoringObj,String)
            End If
            If (MetaData_ObjVar Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(MetaData_ObjVar,String)
            End If
            If (MetaData_PysDesc Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(MetaData_PysDesc,String)
            End If
            If (MetaData_BioDesc Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(MetaData_BioDesc,String)
            End If
            If (MetaData_RejectCriteria Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(MetaData_RejectCriteria,String)
            End If
            If (MetaData_FieldInst Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(MetaData_FieldInst,String)
            End If
            If (MetaData_Date.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(MetaData_Date.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (MetaData_Comment Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(MetaData_Comment,String)
            End If
            If (MetaData_HyperlinkDocs Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MetaData_HyperlinkDocs")
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(MetaData_HyperlinkDocs,String)
            End If
            If (MetaData_lock.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(MetaData_lock.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function Update( _
                    ByVal MetaData_GUID As System.Guid,  _
                    ByVal MetaData_Original_GUID As Global.System.Nullable(Of System.Guid),  _
                    ByVal MetaData_ProjectUnit_GUID As System.Guid,  _
                    ByVal MetaData_Code As String,  _
                    ByVal MetaData_Name As String,  _
                    ByVal MetaData_BurnPrescribe As String,  _
                    ByVal MetaData_ManageObj As String,  _
                    ByVal MetaData_MonitoringObj As String,  _
                    ByVal MetaData_ObjVar As String,  _
                    ByVal MetaData_PysDesc As String,  _
                    ByVal MetaData_BioDesc As String,  _
                    ByVal MetaData_RejectCriteria As String,  _
                    ByVal MetaData_FieldInst As String,  _
                    ByVal MetaData_Date As Global.System.Nullable(Of Date),  _
                    ByVal MetaData_Comment As String,  _
                    ByVal MetaData_HyperlinkDocs As String,  _
                    ByVal MetaData_lock As Global.System.Nullable(Of Boolean),  _
                    ByVal Original_MetaData_GUID As System.Guid,  _
                    ByVal Original_MetaData_Original_GUID As Global.System.Nullable(Of System.Guid),  _
                    ByVal Original_MetaData_ProjectUnit_GUID As System.Guid,  _
                    ByVal Original_MetaData_Code As String,  _
                    ByVal Original_MetaData_Name As String,  _
                    ByVal Original_MetaData_Date As Global.System.Nullable(Of Date),  _
                    ByVal Original_MetaData_HyperlinkDocs As String,  _
                    ByVal Original_MetaData_lock As Global.System.Nullable(Of Boolean)) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(MetaData_GUID,System.Guid)
            If (MetaData_Original_GUID.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(MetaData_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(MetaData_ProjectUnit_GUID,System.Guid)
            If (MetaData_Code Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(MetaData_Code,String)
            End If
            If (MetaData_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(MetaData_Name,String)
            End If
            If (MetaData_BurnPrescribe Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(MetaData_BurnPrescribe,String)
            End If
            If (MetaData_ManageObj Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(MetaData_ManageObj,String)
            End If
            If (MetaData_MonitoringObj Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(MetaData_MonitoringObj,String)
            End If
            If (MetaData_ObjVar Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(MetaData_ObjVar,String)
            End If
            If (MetaData_PysDesc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(MetaData_PysDesc,String)
            End If
            If (MetaData_BioDesc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(MetaData_BioDesc,String)
            End If
            If (MetaData_RejectCriteria Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(MetaData_RejectCriteria,String)
            End If
            If (MetaData_FieldInst Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(MetaData_FieldInst,String)
            End If
            If (MetaData_Date.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(MetaData_Date.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (MetaData_Comment Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(MetaData_Comment,String)
            End If
            If (MetaData_HyperlinkDocs Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MetaData_HyperlinkDocs")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(MetaData_HyperlinkDocs,String)
            End If
            If (MetaData_lock.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(MetaData_lock.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_MetaData_GUID,System.Guid)
            If (Original_MetaData_Original_GUID.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_MetaData_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Original_MetaData_ProjectUnit_GUID,System.Guid)
            If (Original_MetaData_Code Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_MetaData_Code,String)
            End If
            If (Original_MetaData_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_MetaData_Name,String)
            End If
            If (Original_MetaData_Date.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_MetaData_Date.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            End If
            If (Original_MetaData_HyperlinkDocs Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MetaData_HyperlinkDocs")
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_MetaData_HyperlinkDocs,String)
            End If
            If (Original_MetaData_lock.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(Original_MetaData_lock.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function Update( _
                    ByVal MetaData_Original_GUID As Global.System.Nullable(Of System.Guid),  _
                    ByVal MetaData_ProjectUnit_GUID As System.Guid,  _
                    ByVal MetaData_Code As String,  _
                    ByVal MetaData_Name As String,  _
                    ByVal MetaData_BurnPrescribe As String,  _
                    ByVal MetaData_ManageObj As String,  _
                    ByVal MetaData_MonitoringObj As String,  _
                    ByVal MetaData_ObjVar As String,  _
                    ByVal MetaData_PysDesc As String,  _
                    ByVal MetaData_BioDesc As String,  _
                    ByVal MetaData_RejectCriteria As String,  _
                    ByVal MetaData_FieldInst As String,  _
                    ByVal MetaData_Date As Global.System.Nullable(Of Date),  _
                    ByVal MetaData_Comment As String,  _
                    ByVal MetaData_HyperlinkDocs As String,  _
                    ByVal MetaData_lock As Global.System.Nullable(Of Boolean),  _
                    ByVal Original_MetaData_GUID As System.Guid,  _
                    ByVal Original_MetaData_Original_GUID As Global.System.Nullable(Of System.Guid),  _
                    ByVal Original_MetaData_ProjectUnit_GUID As System.Guid,  _
                    ByVal Original_MetaData_Code As String,  _
                    ByVal Original_MetaData_Name As String,  _
                    ByVal Original_MetaData_Date As Global.System.Nullable(Of Date),  _
                    ByVal Original_MetaData_HyperlinkDocs As String,  _
                    ByVal Original_MetaData_lock As Global.System.Nullable(Of Boolean)) As Integer
            Return Me.Update(Original_MetaData_GUID, MetaData_Original_GUID, MetaData_ProjectUnit_GUID, MetaData_Code, MetaData_Name, MetaData_BurnPrescribe, MetaData_ManageObj, MetaData_MonitoringObj, MetaData_ObjVar, MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCriteria, MetaData_FieldInst, MetaData_Date, MetaData_Comment, MetaData_HyperlinkDocs, MetaData_lock, Original_MetaData_GUID, Original_MetaData_Original_GUID, Original_MetaData_ProjectUnit_GUID, Original_MetaData_Code, Original_MetaData_Name, Original_MetaData_Date, Original_MetaData_HyperlinkDocs, Original_MetaData_lock)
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
            Set(value As Global.System.Data.SqlClient.SqlTransaction)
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
