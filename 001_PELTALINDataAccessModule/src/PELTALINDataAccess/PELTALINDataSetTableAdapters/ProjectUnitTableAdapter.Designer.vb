Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess.PELTALINDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class ProjectUnitTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        Public Property ContinueUpdateOnError() As Boolean
            Get
                Return Me.Adapter.ContinueUpdateOnError
            End Get
            Set(ByVal value As Boolean)
                Me.Adapter.ContinueUpdateOnError = value
            End Set
        End Property
        
        Public Sub SetTransaction(ByVal inTransaction As Global.System.Data.SqlClient.SqlTransaction)
            Try
                If Not (Me._connection.State = Global.System.Data.ConnectionState.Open) Then
                    Throw New Global.System.ArgumentException("Cannot use a transaction on a closed connection.")
                End If
                Me.Adapter.AcceptChangesDuringUpdate = False
                For Each command As Global.System.Data.SqlClient.SqlCommand In Me.CommandCollection
                    If command IsNot Nothing Then
                        command.Transaction = inTransaction
                    End If
                Next
                If Me._adapter.InsertCommand IsNot Nothing Then
                    Me._adapter.InsertCommand.Transaction = inTransaction
                End If
                If Me._adapter.DeleteCommand IsNot Nothing Then
                    Me._adapter.DeleteCommand.Transaction = inTransaction
                End If
                If Me._adapter.UpdateCommand IsNot Nothing Then
                    Me._adapter.UpdateCommand.Transaction = inTransaction
                End If
                If Me._adapter.SelectCommand IsNot Nothing Then
                    Me._adapter.SelectCommand.Transaction = inTransaction
                End If
            Catch ex As Global.System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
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
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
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
            tableMapping.DataSetTable = "ProjectUnit"
            tableMapping.ColumnMappings.Add("ProjectUnit_GUID", "ProjectUnit_GUID")
            tableMapping.ColumnMappings.Add("ProjectUnit_RegistrationUnitGUID", "ProjectUnit_RegistrationUnitGUID")
            tableMapping.ColumnMappings.Add("ProjectUnit_Name", "ProjectUnit_Name")
            tableMapping.ColumnMappings.Add("ProjectUnit_Agency", "ProjectUnit_Agency")
            tableMapping.ColumnMappings.Add("ProjectUnit_DateIn", "ProjectUnit_DateIn")
            tableMapping.ColumnMappings.Add("ProjectUnit_DateOut", "ProjectUnit_DateOut")
            tableMapping.ColumnMappings.Add("ProjectUnit_Grid", "ProjectUnit_Grid")
            tableMapping.ColumnMappings.Add("ProjectUnit_Description", "ProjectUnit_Description")
            tableMapping.ColumnMappings.Add("ProjectUnit_CreateCode", "ProjectUnit_CreateCode")
            tableMapping.ColumnMappings.Add("ProjectUnit_Comment", "ProjectUnit_Comment")
            tableMapping.ColumnMappings.Add("ProjectUnit_UV1", "ProjectUnit_UV1")
            tableMapping.ColumnMappings.Add("ProjectUnit_UV2", "ProjectUnit_UV2")
            tableMapping.ColumnMappings.Add("ProjectUnit_UV3", "ProjectUnit_UV3")
            tableMapping.ColumnMappings.Add("ProjectUnit_Area", "ProjectUnit_Area")
            tableMapping.ColumnMappings.Add("ProjectUnit_AreaUnits", "ProjectUnit_AreaUnits")
            tableMapping.ColumnMappings.Add("ProjectUnit_Objective", "ProjectUnit_Objective")
            tableMapping.ColumnMappings.Add("ProjectUnit_Original_GUID", "ProjectUnit_Original_GUID")
            tableMapping.ColumnMappings.Add("ProjectUnit_CreatedBy", "ProjectUnit_CreatedBy")
            tableMapping.ColumnMappings.Add("ProjectUnit_CreatedDate", "ProjectUnit_CreatedDate")
            tableMapping.ColumnMappings.Add("ProjectUnit_ModifiedBy", "ProjectUnit_ModifiedBy")
            tableMapping.ColumnMappings.Add("ProjectUnit_ModifiedDate", "ProjectUnit_ModifiedDate")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [ProjectUnit] WHERE (([ProjectUnit_GUID] = @Original_ProjectUnit_GUI"& _ 
                "D) AND ([ProjectUnit_RegistrationUnitGUID] = @Original_ProjectUnit_Registration"& _ 
                "UnitGUID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ProjectUnit_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [ProjectUnit] ([ProjectUnit_GUID], [ProjectUnit_RegistrationUnitGUID]"& _ 
                ", [ProjectUnit_Name], [ProjectUnit_Agency], [ProjectUnit_Area], [ProjectUnit_Are"& _ 
                "aUnits], [ProjectUnit_DateIn], [ProjectUnit_DateOut], [ProjectUnit_Grid], [Proje"& _ 
                "ctUnit_Objective], [ProjectUnit_Description], [ProjectUnit_CreateCode], [Project"& _ 
                "Unit_Comment], [ProjectUnit_UV1], [ProjectUnit_UV2], [ProjectUnit_UV3], [Project"& _ 
                "Unit_Original_GUID], [ProjectUnit_CreatedBy], [ProjectUnit_CreatedDate], [Projec"& _ 
                "tUnit_ModifiedBy], [ProjectUnit_ModifiedDate]) VALUES (@ProjectUnit_GUID, @Proje"& _ 
                "ctUnit_RegistrationUnitGUID, @ProjectUnit_Name, @ProjectUnit_Agency, @ProjectUni"& _ 
                "t_Area, @ProjectUnit_AreaUnits, @ProjectUnit_DateIn, @ProjectUnit_DateOut, @Proj"& _ 
                "ectUnit_Grid, @ProjectUnit_Objective, @ProjectUnit_Description, @ProjectUnit_Cre"& _ 
                "ateCode, @ProjectUnit_Comment, @ProjectUnit_UV1, @ProjectUnit_UV2, @ProjectUnit_"& _ 
                "UV3, @ProjectUnit_Original_GUID, @ProjectUnit_CreatedBy, @ProjectUnit_CreatedDat"& _ 
                "e, @ProjectUnit_ModifiedBy, @ProjectUnit_ModifiedDate);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ProjectUnit_GUID, ProjectUnit_Reg"& _ 
                "istrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, Proje"& _ 
                "ctUnit_AreaUnits, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, Pro"& _ 
                "jectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit"& _ 
                "_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Origina"& _ 
                "l_GUID, ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, "& _ 
                "ProjectUnit_ModifiedDate FROM ProjectUnit WHERE (ProjectUnit_GUID = @ProjectUnit"& _ 
                "_GUID) ORDER BY ProjectUnit_Name"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Agency", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Agency", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Area", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Area", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_AreaUnits", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_AreaUnits", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_DateIn", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_DateIn", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_DateOut", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_DateOut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Grid", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Grid", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Objective", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Objective", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Description", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreateCode", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreateCode", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Comment", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreatedBy", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreatedBy", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreatedDate", Global.System.Data.SqlDbType.DateTime2, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreatedDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_ModifiedBy", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_ModifiedBy", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_ModifiedDate", Global.System.Data.SqlDbType.DateTime2, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_ModifiedDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE       ProjectUnit"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SET                ProjectUnit_GUID = @ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID = @ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name = @ProjectUnit_Name, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_Agency = @ProjectUnit_Agency, ProjectUnit_Area = @ProjectUnit_Area, ProjectUnit_AreaUnits = @ProjectUnit_AreaUnits, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_DateIn = @ProjectUnit_DateIn, ProjectUnit_DateOut = @ProjectUnit_DateOut, ProjectUnit_Grid = @ProjectUnit_Grid, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_Objective = @ProjectUnit_Objective, ProjectUnit_Description = @ProjectUnit_Description, ProjectUnit_CreateCode = @ProjectUnit_CreateCode, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_Comment = @ProjectUnit_Comment, ProjectUnit_UV1 = @ProjectUnit_UV1, ProjectUnit_UV2 = @ProjectUnit_UV2, ProjectUnit_UV3 = @ProjectUnit_UV3, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_Original_GUID = @ProjectUnit_Original_GUID,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)& _ 
                " ProjectUnit_CreatedBy = @ProjectUnit_CreatedBy, ProjectUnit_CreatedDate = @ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy = @ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate = @ProjectUnit_ModifiedDate"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "WHERE        (ProjectUnit_GUID = @ProjectUnit_GUID) AND (ProjectUnit_RegistrationUnitGUID = @ProjectUnit_RegistrationUnitGUID);  "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SELECT ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, "& _ 
                "ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID, "& _ 
                "ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate FROM ProjectUnit WHERE (ProjectUnit_GUID = @ProjectUnit_GUID) ORDER BY ProjectUnit_Name"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Name", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Agency", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Agency", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Area", Global.System.Data.SqlDbType.Float, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Area", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_AreaUnits", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_AreaUnits", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_DateIn", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_DateIn", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_DateOut", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_DateOut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Grid", Global.System.Data.SqlDbType.NVarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Grid", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Objective", Global.System.Data.SqlDbType.NText, 1073741823, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Objective", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Description", Global.System.Data.SqlDbType.NText, 1073741823, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Description", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreateCode", Global.System.Data.SqlDbType.NText, 1073741823, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreateCode", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Comment", Global.System.Data.SqlDbType.NText, 1073741823, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Comment", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV1", Global.System.Data.SqlDbType.NVarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV2", Global.System.Data.SqlDbType.NVarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_UV3", Global.System.Data.SqlDbType.NVarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_Original_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_Original_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreatedBy", Global.System.Data.SqlDbType.NVarChar, 512, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreatedBy", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_CreatedDate", Global.System.Data.SqlDbType.DateTime2, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_CreatedDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_ModifiedBy", Global.System.Data.SqlDbType.NVarChar, 512, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_ModifiedBy", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProjectUnit_ModifiedDate", Global.System.Data.SqlDbType.DateTime2, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_ModifiedDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=sqlhost.example\SQLSERVER2016;Initial Catalog=FFIMT_Test1;Integrated Secu"& _ 
                "rity=True"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_DateIn, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                         ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)&Global.Microsoft.VisualBasic.ChrW(9)& _ 
                " ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "FROM            ProjectUnit"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "WHERE        (ProjectUnit_RegistrationUnitGUID = @RegUnit)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "ORDER BY ProjectUnit_Name"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RegUnit", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "ProjectUnit_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINDataSet.ProjectUnitDataTable, ByVal RegUnit As System.Guid) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(RegUnit,System.Guid)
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
        Public Overloads Overridable Function GetData(ByVal RegUnit As System.Guid) As PELTALINDataSet.ProjectUnitDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(RegUnit,System.Guid)
            Dim dataTable As PELTALINDataSet.ProjectUnitDataTable = New PELTALINDataSet.ProjectUnitDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINDataSet.ProjectUnitDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "ProjectUnit")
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
        Public Overloads Overridable Function Delete(ByVal Original_ProjectUnit_GUID As System.Guid, ByVal Original_ProjectUnit_RegistrationUnitGUID As System.Guid) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ProjectUnit_GUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_ProjectUnit_RegistrationUnitGUID,System.Guid)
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
        Public Overloads Overridable Function Insert(ByVal ProjectUnit_GUID As System.Guid, ByVal ProjectUnit_RegistrationUnitGUID As System.Guid, ByVal ProjectUnit_Name As String, ByVal ProjectUnit_Agency As String, ByVal ProjectUnit_Area As Global.System.Nullable(Of Double), ByVal ProjectUnit_AreaUnits As String, ByVal ProjectUnit_DateIn As Global.System.Nullable(Of Date), ByVal ProjectUnit_DateOut As Global.System.Nullable(Of Date), ByVal ProjectUnit_Grid As String, ByVal ProjectUnit_Objective As String, ByVal ProjectUnit_Description As String, ByVal ProjectUnit_CreateCode As String, ByVal ProjectUnit_Comment As String, ByVal ProjectUnit_UV1 As String, ByVal ProjectUnit_UV2 As String, ByVal ProjectUnit_UV3 As String, ByVal ProjectUnit_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal ProjectUnit_CreatedBy As String, ByVal ProjectUnit_CreatedDate As Global.System.Nullable(Of Date), ByVal ProjectUnit_ModifiedBy As String, ByVal ProjectUnit_ModifiedDate As Global.System.Nullable(Of Date)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(ProjectUnit_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(ProjectUnit_RegistrationUnitGUID,System.Guid)
            If (ProjectUnit_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProjectUnit_Name")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(ProjectUnit_Name,String)
            End If
            If (ProjectUnit_Agency Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(ProjectUnit_Agency,String)
            End If
            If (ProjectUnit_Area.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(ProjectUnit_Area.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_AreaUnits Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(ProjectUnit_AreaUnits,String)
            End If
            If (ProjectUnit_DateIn.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(ProjectUnit_DateIn.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_DateOut.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(ProjectUnit_DateOut.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_Grid Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(ProjectUnit_Grid,String)
            End If
            If (ProjectUnit_Objective Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(ProjectUnit_Objective,String)
            End If
            If (ProjectUnit_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(ProjectUnit_Description,String)
            End If
            If (ProjectUnit_CreateCode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(ProjectUnit_CreateCode,String)
            End If
            If (ProjectUnit_Comment Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(ProjectUnit_Comment,String)
            End If
            If (ProjectUnit_UV1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(ProjectUnit_UV1,String)
            End If
            If (ProjectUnit_UV2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(ProjectUnit_UV2,String)
            End If
            If (ProjectUnit_UV3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(ProjectUnit_UV3,String)
            End If
            If (ProjectUnit_Original_GUID.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(ProjectUnit_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_CreatedBy Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(ProjectUnit_CreatedBy,String)
            End If
            If (ProjectUnit_CreatedDate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(ProjectUnit_CreatedDate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_ModifiedBy Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(ProjectUnit_ModifiedBy,String)
            End If
            If (ProjectUnit_ModifiedDate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(ProjectUnit_ModifiedDate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function Update(ByVal ProjectUnit_GUID As System.Guid, ByVal ProjectUnit_RegistrationUnitGUID As System.Guid, ByVal ProjectUnit_Name As String, ByVal ProjectUnit_Agency As String, ByVal ProjectUnit_Area As Global.System.Nullable(Of Double), ByVal ProjectUnit_AreaUnits As String, ByVal ProjectUnit_DateIn As Global.System.Nullable(Of Date), ByVal ProjectUnit_DateOut As Global.System.Nullable(Of Date), ByVal ProjectUnit_Grid As String, ByVal ProjectUnit_Objective As String, ByVal ProjectUnit_Description As String, ByVal ProjectUnit_CreateCode As String, ByVal ProjectUnit_Comment As String, ByVal ProjectUnit_UV1 As String, ByVal ProjectUnit_UV2 As String, ByVal ProjectUnit_UV3 As String, ByVal ProjectUnit_Original_GUID As Global.System.Nullable(Of System.Guid), ByVal ProjectUnit_CreatedBy As String, ByVal ProjectUnit_CreatedDate As Global.System.Nullable(Of Date), ByVal ProjectUnit_ModifiedBy As String, ByVal ProjectUnit_ModifiedDate As Global.System.Nullable(Of Date)) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(ProjectUnit_GUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(ProjectUnit_RegistrationUnitGUID,System.Guid)
            If (ProjectUnit_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProjectUnit_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(ProjectUnit_Name,String)
            End If
            If (ProjectUnit_Agency Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(ProjectUnit_Agency,String)
            End If
            If (ProjectUnit_Area.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(ProjectUnit_Area.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_AreaUnits Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(ProjectUnit_AreaUnits,String)
            End If
            If (ProjectUnit_DateIn.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(ProjectUnit_DateIn.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_DateOut.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(ProjectUnit_DateOut.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_Grid Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(ProjectUnit_Grid,String)
            End If
            If (ProjectUnit_Objective Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(ProjectUnit_Objective,String)
            End If
            If (ProjectUnit_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(ProjectUnit_Description,String)
            End If
            If (ProjectUnit_CreateCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(ProjectUnit_CreateCode,String)
            End If
            If (ProjectUnit_Comment Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(ProjectUnit_Comment,String)
            End If
            If (ProjectUnit_UV1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(ProjectUnit_UV1,String)
            End If
            If (ProjectUnit_UV2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(ProjectUnit_UV2,String)
            End If
            If (ProjectUnit_UV3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(ProjectUnit_UV3,String)
            End If
            If (ProjectUnit_Original_GUID.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(ProjectUnit_Original_GUID.Value,System.Guid)
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_CreatedBy Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(ProjectUnit_CreatedBy,String)
            End If
            If (ProjectUnit_CreatedDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(ProjectUnit_CreatedDate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            End If
            If (ProjectUnit_ModifiedBy Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(ProjectUnit_ModifiedBy,String)
            End If
            If (ProjectUnit_ModifiedDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(ProjectUnit_ModifiedDate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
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
    End Class
    
End Namespace
