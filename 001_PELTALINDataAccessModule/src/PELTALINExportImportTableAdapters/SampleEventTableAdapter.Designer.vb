Option Strict Off
Option Explicit On

Namespace PELTALINExportImportTableAdapters

	<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 Global.System.ComponentModel.ToolboxItem(true),  _
	 Global.System.ComponentModel.DataObjectAttribute(true),  _
	 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
	 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
	Public Class SampleEventTableAdapter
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
			tableMapping.DataSetTable = "SampleEvent"
			tableMapping.ColumnMappings.Add("SampleEvent_GUID", "SampleEvent_GUID")
            tableMapping.ColumnMappings.Add("SampleEvent_Plot_GUID", "SampleEvent_Plot_GUID")
            tableMapping.ColumnMappings.Add("SampleEvent_Date", "SampleEvent_Date")
            tableMapping.ColumnMappings.Add("SampleEvent_DefaultMonitoringStatus", "SampleEvent_DefaultMonitoringStatus")
			tableMapping.ColumnMappings.Add("SampleEvent_Who", "SampleEvent_Who")
			tableMapping.ColumnMappings.Add("SampleEvent_Comment", "SampleEvent_Comment")
			tableMapping.ColumnMappings.Add("SampleEvent_UV1", "SampleEvent_UV1")
			tableMapping.ColumnMappings.Add("SampleEvent_UV2", "SampleEvent_UV2")
			tableMapping.ColumnMappings.Add("SampleEvent_UV3", "SampleEvent_UV3")
			tableMapping.ColumnMappings.Add("SampleEvent_Original_GUID", "SampleEvent_Original_GUID")
            tableMapping.ColumnMappings.Add("SampleEvent_TreatmentUnit", "SampleEvent_TreatmentUnit")
			Me._adapter.TableMappings.Add(tableMapping)
			Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
			Me._adapter.DeleteCommand.Connection = Me.Connection
			Me._adapter.DeleteCommand.CommandText = "DELETE FROM [SampleEvent] WHERE (([SampleEvent_GUID] = @Original_SampleEvent_GUID"& _ 
                ") AND ((@IsNull_SampleEvent_Original_GUID = 1 AND [SampleEvent_Original_GUID] IS"& _ 
                " NULL) OR ([SampleEvent_Original_GUID] = @Original_SampleEvent_Original_GUID)) A"& _ 
                "ND ([SampleEvent_Plot_GUID] = @Original_SampleEvent_Plot_GUID) AND ([SampleEvent_"& _ 
                "Date] = @Original_SampleEvent_Date) AND ((@IsNull_SampleEvent_DefaultMonitoringS"& _ 
                "tatus = 1 AND [SampleEvent_DefaultMonitoringStatus] IS NULL) OR ([SampleEvent_De"& _ 
                "faultMonitoringStatus] = @Original_SampleEvent_DefaultMonitoringStatus)) AND ((@"& _ 
                "IsNull_SampleEvent_Who = 1 AND [SampleEvent_Who] IS NULL) OR ([SampleEvent_Who] "& _ 
                "= @Original_SampleEvent_Who)) AND ((@IsNull_SampleEvent_Comment = 1 AND [SampleE"& _ 
                "vent_Comment] IS NULL) OR ([SampleEvent_Comment] = @Original_SampleEvent_Comment"& _ 
                ")) AND ((@IsNull_SampleEvent_UV1 = 1 AND [SampleEvent_UV1] IS NULL) OR ([SampleE"& _ 
                "vent_UV1] = @Original_SampleEvent_UV1)) AND ((@IsNull_SampleEvent_UV2 = 1 AND [S"& _ 
                "ampleEvent_UV2] IS NULL) OR ([SampleEvent_UV2] = @Original_SampleEvent_UV2)) AND"& _ 
                " ((@IsNull_SampleEvent_UV3 = 1 AND [SampleEvent_UV3] IS NULL) OR ([SampleEvent_U"& _ 
                "V3] = @Original_SampleEvent_UV3)) AND ((@IsNull_SampleEvent_TreatmentUnit = 1 AN"& _ 
                "D [SampleEvent_TreatmentUnit] IS NULL) OR ([SampleEvent_TreatmentUnit] = @Origin"& _ 
                "al_SampleEvent_TreatmentUnit)))"
			Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Original_GUID", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Plot_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Plot_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Who", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Who", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Comment", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Comment", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV1", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV2", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV3", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SampleEvent] ([SampleEvent_GUID], [SampleEvent_Original_GUID], [Samp"& _ 
                "leEvent_Plot_GUID], [SampleEvent_Date], [SampleEvent_DefaultMonitoringStatus], ["& _ 
                "SampleEvent_Who], [SampleEvent_Comment], [SampleEvent_UV1], [SampleEvent_UV2], ["& _ 
                "SampleEvent_UV3], [SampleEvent_TreatmentUnit]) VALUES (@SampleEvent_GUID, @Sampl"& _ 
                "eEvent_Original_GUID, @SampleEvent_Plot_GUID, @SampleEvent_Date, @SampleEvent_De"& _ 
                "faultMonitoringStatus, @SampleEvent_Who, @SampleEvent_Comment, @SampleEvent_UV1,"& _ 
                " @SampleEvent_UV2, @SampleEvent_UV3, @SampleEvent_TreatmentUnit);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SampleEvent_GUID, SampleEvent_Original_GUI"& _ 
                "D, SampleEvent_Plot_GUID, SampleEvent_Date, SampleEvent_DefaultMonitoringStatus,"& _ 
                " SampleEvent_Who, SampleEvent_Comment, SampleEvent_UV1, SampleEvent_UV2, SampleE"& _ 
                "vent_UV3, SampleEvent_TreatmentUnit FROM SampleEvent WHERE (SampleEvent_GUID = @"& _ 
                "SampleEvent_GUID)"
			Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Plot_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Plot_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Who", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Comment", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
			Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [SampleEvent] SET [SampleEvent_GUID] = @SampleEvent_GUID, [SampleEvent_Ori"& _ 
                "ginal_GUID] = @SampleEvent_Original_GUID, [SampleEvent_Plot_GUID] = @SampleEven"& _ 
                "t_Plot_GUID, [SampleEvent_Date] = @SampleEvent_Date, [SampleEvent_DefaultMonitor"& _ 
                "ingStatus] = @SampleEvent_DefaultMonitoringStatus, [SampleEvent_Who] = @SampleEv"& _ 
                "ent_Who, [SampleEvent_Comment] = @SampleEvent_Comment, [SampleEvent_UV1] = @Sampl"& _ 
                "eEvent_UV1, [SampleEvent_UV2] = @SampleEvent_UV2, [SampleEvent_UV3] = @SampleEven"& _ 
                "t_UV3, [SampleEvent_TreatmentUnit] = @SampleEvent_TreatmentUnit WHERE (([SampleE"& _ 
                "vent_GUID] = @Original_SampleEvent_GUID) AND ((@IsNull_SampleEvent_Original_GUID "& _ 
                "= 1 AND [SampleEvent_Original_GUID] IS NULL) OR ([SampleEvent_Original_GUID] = @"& _ 
                "Original_SampleEvent_Original_GUID)) AND ([SampleEvent_Plot_GUID] = @Original_Sa"& _ 
                "mpleEvent_Plot_GUID) AND ([SampleEvent_Date] = @Original_SampleEvent_Date) AND ("& _ 
                "(@IsNull_SampleEvent_DefaultMonitoringStatus = 1 AND [SampleEvent_DefaultMonitori"& _ 
                "ngStatus] IS NULL) OR ([SampleEvent_DefaultMonitoringStatus] = @Original_SampleE"& _ 
                "vent_DefaultMonitoringStatus)) AND ((@IsNull_SampleEvent_Who = 1 AND [SampleEven"& _ 
                "t_Who] IS NULL) OR ([SampleEvent_Who] = @Original_SampleEvent_Who)) AND ((@IsNul"& _ 
                "l_SampleEvent_Comment = 1 AND [SampleEvent_Comment] IS NULL) OR ([SampleEvent_Co"& _ 
                "mment] = @Original_SampleEvent_Comment)) AND ((@IsNull_SampleEvent_UV1 = 1 AND [S"& _ 
                "ampleEvent_UV1] IS NULL) OR ([SampleEvent_UV1] = @Original_SampleEvent_UV1)) AND"& _ 
                " ((@IsNull_SampleEvent_UV2 = 1 AND [SampleEvent_UV2] IS NULL) OR ([SampleEvent_U"& _ 
                "V2] = @Original_SampleEvent_UV2)) AND ((@IsNull_SampleEvent_UV3 = 1 AND [SampleE"& _ 
                "vent_UV3] IS NULL) OR ([SampleEvent_UV3] = @Original_SampleEvent_UV3)) AND ((@Is"& _ 
                "Null_SampleEvent_TreatmentUnit = 1 AND [SampleEvent_TreatmentUnit] IS NULL) OR (["& _ 
                "SampleEvent_TreatmentUnit] = @Original_SampleEvent_TreatmentUnit)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SampleEvent_GUID, Sampl"& _ 
                "eEvent_Original_GUID, SampleEvent_Plot_GUID, SampleEvent_Date, SampleEvent_Defau"& _ 
                "ltMonitoringStatus, SampleEvent_Who, SampleEvent_Comment, SampleEvent_UV1, Sampl"& _ 
                "eEvent_UV2, SampleEvent_UV3, SampleEvent_TreatmentUnit FROM SampleEvent WHERE (S"& _ 
                "ampleEvent_GUID = @SampleEvent_GUID)"
			Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Plot_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Plot_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Who", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_Comment", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Original_GUID", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Original_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Plot_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Plot_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_DefaultMonitoringStatus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_DefaultMonitoringStatus", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Who", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Who", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Who", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_Comment", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_Comment", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_Comment", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV1", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV2", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_UV3", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_UV3", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.[Int], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleEvent_TreatmentUnit", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleEvent_TreatmentUnit", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
		Private Sub InitConnection()
			Me._connection = New Global.System.Data.SqlClient.SqlConnection()
			Me._connection.ConnectionString = Global.PELTALIN.DataAccessModule.My.MySettings.Default.PELTALINConnectionString
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
		Private Sub InitCommandCollection()
			Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
			Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
			Me._commandCollection(0).Connection = Me.Connection
			Me._commandCollection(0).CommandText = "SELECT     "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_GUID, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                SampleEve"& _ 
                "nt_Original_GUID,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_Plot_GUID, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_Date,"& _ 
                " "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_DefaultMonitoringStatus,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_Who,"& _ 
                " "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_Comment, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_UV1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEve"& _ 
                "nt_UV2, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent_UV3,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  SampleEvent"& _ 
                "_TreatmentUnit"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"SampleEvent"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
			Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
		 Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
		Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.SampleEventDataTable) As Integer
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
		Public Overloads Overridable Function GetData() As PELTALINExportImport.SampleEventDataTable
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			Dim dataTable As PELTALINExportImport.SampleEventDataTable = New PELTALINExportImport.SampleEventDataTable()
			Me.Adapter.Fill(dataTable)
			Return dataTable
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
		Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.SampleEventDataTable) As Integer
			Return Me.Adapter.Update(dataTable)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
		Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
			Return Me.Adapter.Update(dataSet, "SampleEvent")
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
		Public Overloads Overridable Function Delete(ByVal Original_SampleEvent_GUID As System.Guid, ByVal Original_SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal Original_SampleEvent_Plot_GUID As System.Guid, ByVal Original_SampleEvent_Date As Date, ByVal Original_SampleEvent_DefaultMonitoringStatus As String, ByVal Original_SampleEvent_Who As String, ByVal Original_SampleEvent_Comment As String, ByVal Original_SampleEvent_UV1 As String, ByVal Original_SampleEvent_UV2 As String, ByVal Original_SampleEvent_UV3 As String, ByVal Original_SampleEvent_TreatmentUnit As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_SampleEvent_GUID, System.Guid)
            If (Original_SampleEvent_Original_GUID.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_SampleEvent_Original_GUID.Value, System.Guid)
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_SampleEvent_Plot_GUID, System.Guid)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_SampleEvent_Date, Date)
            If (Original_SampleEvent_DefaultMonitoringStatus Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_SampleEvent_DefaultMonitoringStatus, String)
            End If
            If (Original_SampleEvent_Who Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_SampleEvent_Who, String)
            End If
            If (Original_SampleEvent_Comment Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_SampleEvent_Comment, String)
            End If
            If (Original_SampleEvent_UV1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_SampleEvent_UV1, String)
            End If
            If (Original_SampleEvent_UV2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_SampleEvent_UV2, String)
            End If
            If (Original_SampleEvent_UV3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_SampleEvent_UV3, String)
            End If
            If (Original_SampleEvent_TreatmentUnit Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_SampleEvent_TreatmentUnit, String)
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
        Public Overloads Overridable Function Insert(ByVal SampleEvent_GUID As System.Guid, ByVal SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal SampleEvent_Plot_GUID As System.Guid, ByVal SampleEvent_Date As Date, ByVal SampleEvent_DefaultMonitoringStatus As String, ByVal SampleEvent_Who As String, ByVal SampleEvent_Comment As String, ByVal SampleEvent_UV1 As String, ByVal SampleEvent_UV2 As String, ByVal SampleEvent_UV3 As String, ByVal SampleEvent_TreatmentUnit As String) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(SampleEvent_GUID, System.Guid)
            If (SampleEvent_Original_GUID.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(SampleEvent_Original_GUID.Value, System.Guid)
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(SampleEvent_Plot_GUID, System.Guid)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(SampleEvent_Date, Date)
            If (SampleEvent_DefaultMonitoringStatus Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(SampleEvent_DefaultMonitoringStatus, String)
            End If
            If (SampleEvent_Who Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(SampleEvent_Who, String)
            End If
            If (SampleEvent_Comment Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(SampleEvent_Comment, String)
            End If
            If (SampleEvent_UV1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(SampleEvent_UV1, String)
            End If
            If (SampleEvent_UV2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(SampleEvent_UV2, String)
            End If
            If (SampleEvent_UV3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(SampleEvent_UV3, String)
            End If
            If (SampleEvent_TreatmentUnit Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(SampleEvent_TreatmentUnit, String)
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
        Public Overloads Overridable Function Update(ByVal SampleEvent_GUID As System.Guid, ByVal SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal SampleEvent_Plot_GUID As System.Guid, ByVal SampleEvent_Date As Date, ByVal SampleEvent_DefaultMonitoringStatus As String, ByVal SampleEvent_Who As String, ByVal SampleEvent_Comment As String, ByVal SampleEvent_UV1 As String, ByVal SampleEvent_UV2 As String, ByVal SampleEvent_UV3 As String, ByVal SampleEvent_TreatmentUnit As String, ByVal Original_SampleEvent_GUID As System.Guid, ByVal Original_SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal Original_SampleEvent_Plot_GUID As System.Guid, ByVal Original_SampleEvent_Date As Date, ByVal Original_SampleEvent_DefaultMonitoringStatus As String, ByVal Original_SampleEvent_Who As String, ByVal Original_SampleEvent_Comment As String, ByVal Original_SampleEvent_UV1 As String, ByVal Original_SampleEvent_UV2 As String, ByVal Original_SampleEvent_UV3 As String, ByVal Original_SampleEvent_TreatmentUnit As String) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(SampleEvent_GUID, System.Guid)
            If (SampleEvent_Original_GUID.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(SampleEvent_Original_GUID.Value, System.Guid)
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(SampleEvent_Plot_GUID, System.Guid)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(SampleEvent_Date, Date)
            If (SampleEvent_DefaultMonitoringStatus Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(SampleEvent_DefaultMonitoringStatus, String)
            End If
            If (SampleEvent_Who Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(SampleEvent_Who, String)
            End If
            If (SampleEvent_Comment Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(SampleEvent_Comment, String)
            End If
            If (SampleEvent_UV1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(SampleEvent_UV1, String)
            End If
            If (SampleEvent_UV2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(SampleEvent_UV2, String)
            End If
            If (SampleEvent_UV3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(SampleEvent_UV3, String)
            End If
            If (SampleEvent_TreatmentUnit Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(SampleEvent_TreatmentUnit, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_SampleEvent_GUID, System.Guid)
            If (Original_SampleEvent_Original_GUID.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_SampleEvent_Original_GUID.Value, System.Guid)
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_SampleEvent_Plot_GUID, System.Guid)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_SampleEvent_Date, Date)
            If (Original_SampleEvent_DefaultMonitoringStatus Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_SampleEvent_DefaultMonitoringStatus, String)
            End If
            If (Original_SampleEvent_Who Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_SampleEvent_Who, String)
            End If
            If (Original_SampleEvent_Comment Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_SampleEvent_Comment, String)
            End If
            If (Original_SampleEvent_UV1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_SampleEvent_UV1, String)
            End If
            If (Original_SampleEvent_UV2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_SampleEvent_UV2, String)
            End If
            If (Original_SampleEvent_UV3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_SampleEvent_UV3, String)
            End If
            If (Original_SampleEvent_TreatmentUnit Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_SampleEvent_TreatmentUnit, String)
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
        Public Overloads Overridable Function Update(ByVal SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal SampleEvent_Plot_GUID As System.Guid, ByVal SampleEvent_Date As Date, ByVal SampleEvent_DefaultMonitoringStatus As String, ByVal SampleEvent_Who As String, ByVal SampleEvent_Comment As String, ByVal SampleEvent_UV1 As String, ByVal SampleEvent_UV2 As String, ByVal SampleEvent_UV3 As String, ByVal SampleEvent_TreatmentUnit As String, ByVal Original_SampleEvent_GUID As System.Guid, ByVal Original_SampleEvent_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal Original_SampleEvent_Plot_GUID As System.Guid, ByVal Original_SampleEvent_Date As Date, ByVal Original_SampleEvent_DefaultMonitoringStatus As String, ByVal Original_SampleEvent_Who As String, ByVal Original_SampleEvent_Comment As String, ByVal Original_SampleEvent_UV1 As String, ByVal Original_SampleEvent_UV2 As String, ByVal Original_SampleEvent_UV3 As String, ByVal Original_SampleEvent_TreatmentUnit As String) As Integer
			Return Me.Update(Original_SampleEvent_GUID, SampleEvent_Original_GUID, SampleEvent_Plot_GUID, SampleEvent_Date, SampleEvent_DefaultMonitoringStatus, SampleEvent_Who, SampleEvent_Comment, SampleEvent_UV1, SampleEvent_UV2, SampleEvent_UV3, SampleEvent_TreatmentUnit, Original_SampleEvent_GUID, Original_SampleEvent_Original_GUID, Original_SampleEvent_Plot_GUID, Original_SampleEvent_Date, Original_SampleEvent_DefaultMonitoringStatus, Original_SampleEvent_Who, Original_SampleEvent_Comment, Original_SampleEvent_UV1, Original_SampleEvent_UV2, Original_SampleEvent_UV3, Original_SampleEvent_TreatmentUnit)
		End Function
		
		''' <summary>
		''' Get method for getting the adapter of the sample event
		''' </summary>
		Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
			'Return adapter
            Return Adapter
		End Function
		
        ''' <summary>
        ''' Get class transaction
        ''' </summary>
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                If Not IsNothing(Adapter.UpdateCommand.Transaction) Then
                    Return Adapter.UpdateCommand.Transaction
                ElseIf Not IsNothing(Adapter.InsertCommand.Transaction) Then
                    Return Adapter.InsertCommand.Transaction
                ElseIf Not IsNothing(Adapter.DeleteCommand.Transaction) Then
                    Return Adapter.DeleteCommand.Transaction
                ElseIf Not IsNothing(Adapter.SelectCommand) AndAlso Not IsNothing(Adapter.SelectCommand.Transaction) Then
                    Return Adapter.SelectCommand.Transaction
                End If
                Return Nothing
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlTransaction)
                If Not IsNothing(Adapter.UpdateCommand) Then
                    Adapter.UpdateCommand.Transaction = value
                    If Not IsNothing(value) Then Adapter.UpdateCommand.Connection = value.Connection
                End If
                If Not IsNothing(Adapter.DeleteCommand) Then
                    Adapter.DeleteCommand.Transaction = value
                    If Not IsNothing(value) Then Adapter.DeleteCommand.Connection = value.Connection
                End If
                If Not IsNothing(Adapter.InsertCommand) Then
                    Adapter.InsertCommand.Transaction = value
                    If Not IsNothing(value) Then Adapter.InsertCommand.Connection = value.Connection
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
