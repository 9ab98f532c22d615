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
    Partial Public Class SpeciesPickListTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        Public Sub SetTransaction(ByVal inTransaction As Global.System.Data.SqlClient.SqlTransaction)
            Try
                If Not (_connection.State = Global.System.Data.ConnectionState.Open) Then Throw New Global.System.ArgumentException("Cannot use a transaction on a closed connection.")
                Me.Adapter.AcceptChangesDuringUpdate = False
                For Each command As Global.System.Data.SqlClient.SqlCommand In Me.CommandCollection
                    If command IsNot Nothing Then command.Transaction = inTransaction
                Next
                If _adapter.InsertCommand IsNot Nothing Then _adapter.InsertCommand.Transaction = inTransaction
                If _adapter.DeleteCommand IsNot Nothing Then _adapter.DeleteCommand.Transaction = inTransaction
                If _adapter.UpdateCommand IsNot Nothing Then _adapter.UpdateCommand.Transaction = inTransaction
                If _adapter.SelectCommand IsNot Nothing Then _adapter.SelectCommand.Transaction = inTransaction
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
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
            tableMapping.DataSetTable = "SpeciesPickList"
            tableMapping.ColumnMappings.Add("SpeciesPickList_GUID", "SpeciesPickList_GUID")
            tableMapping.ColumnMappings.Add("SpeciesPickList_Name", "SpeciesPickList_Name")
            tableMapping.ColumnMappings.Add("SpeciesPickList_Describe", "SpeciesPickList_Describe")
            tableMapping.ColumnMappings.Add("SpeciesPickList_UV1", "SpeciesPickList_UV1")
            tableMapping.ColumnMappings.Add("SpeciesPickList_UV2", "SpeciesPickList_UV2")
            tableMapping.ColumnMappings.Add("SpeciesPickList_UV3", "SpeciesPickList_UV3")
            tableMapping.ColumnMappings.Add("SpeciesPickList_RegistrationUnitGUID", "SpeciesPickList_RegistrationUnitGUID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [SpeciesPickList] WHERE (([SpeciesPickList_GUID] = @Original_Species"& _ 
                "PickList_GUID) AND ([SpeciesPickList_Name] = @Original_SpeciesPickList_Name) AN"& _ 
                "D ((@IsNull_SpeciesPickList_Describe = 1 AND [SpeciesPickList_Describe] IS NULL)"& _ 
                " OR ([SpeciesPickList_Describe] = @Original_SpeciesPickList_Describe)) AND ((@Is"& _ 
                "Null_SpeciesPickList_UV1 = 1 AND [SpeciesPickList_UV1] IS NULL) OR ([SpeciesPick"& _ 
                "List_UV1] = @Original_SpeciesPickList_UV1)) AND ((@IsNull_SpeciesPickList_UV2 ="& _ 
                " 1 AND [SpeciesPickList_UV2] IS NULL) OR ([SpeciesPickList_UV2] = @Original_Spec"& _ 
                "iesPickList_UV2)) AND ((@IsNull_SpeciesPickList_UV3 = 1 AND [SpeciesPickList_UV3"& _ 
                "] IS NULL) OR ([SpeciesPickList_UV3] = @Original_SpeciesPickList_UV3)) AND ([Spe"& _ 
                "ciesPickList_RegistrationUnitGUID] = @Original_SpeciesPickList_RegistrationUnit"& _ 
                "GUID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_Describe", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_Describe", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV3", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SpeciesPickList] ([SpeciesPickList_GUID], [SpeciesPickList_Name], ["& _ 
                "SpeciesPickList_Describe], [SpeciesPickList_UV1], [SpeciesPickList_UV2], [Specie"& _ 
                "sPickList_UV3], [SpeciesPickList_RegistrationUnitGUID]) VALUES (@SpeciesPickList"& _ 
                "_GUID, @SpeciesPickList_Name, @SpeciesPickList_Describe, @SpeciesPickList_UV1, @"& _ 
                "SpeciesPickList_UV2, @SpeciesPickList_UV3, @SpeciesPickList_RegistrationUnitGUID"& _ 
                ");"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"S"& _ 
                "ELECT SpeciesPickList_GUID, SpeciesPickList_Name, SpeciesPickList_Describe, Spec"& _ 
                "iesPickList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3, SpeciesPickList_Regis"& _ 
                "trationUnitGUID FROM SpeciesPickList WHERE (SpeciesPickList_GUID = @SpeciesPickL"& _ 
                "ist_GUID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_Describe", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [SpeciesPickList] SET [SpeciesPickList_GUID] = @SpeciesPickList_GUID, [Sp"& _ 
                "eciesPickList_Name] = @SpeciesPickList_Name, [SpeciesPickList_Describe] = @Speci"& _ 
                "esPickList_Describe, [SpeciesPickList_UV1] = @SpeciesPickList_UV1, [SpeciesPickL"& _ 
                "ist_UV2] = @SpeciesPickList_UV2, [SpeciesPickList_UV3] = @SpeciesPickList_UV3, ["& _ 
                "SpeciesPickList_RegistrationUnitGUID] = @SpeciesPickList_RegistrationUnitGUID WH"& _ 
                "ERE (([SpeciesPickList_GUID] = @Original_SpeciesPickList_GUID) AND ([SpeciesPick"& _ 
                "List_Name] = @Original_SpeciesPickList_Name) AND ((@IsNull_SpeciesPickList_Descri"& _ 
                "be = 1 AND [SpeciesPickList_Describe] IS NULL) OR ([SpeciesPickList_Describe] = "& _ 
                "@Original_SpeciesPickList_Describe)) AND ((@IsNull_SpeciesPickList_UV1 = 1 AND ["& _ 
                "SpeciesPickList_UV1] IS NULL) OR ([SpeciesPickList_UV1] = @Original_SpeciesPickLi"& _ 
                "st_UV1)) AND ((@IsNull_SpeciesPickList_UV2 = 1 AND [SpeciesPickList_UV2] IS NULL"& _ 
                ") OR ([SpeciesPickList_UV2] = @Original_SpeciesPickList_UV2)) AND ((@IsNull_Spec"& _ 
                "iesPickList_UV3 = 1 AND [SpeciesPickList_UV3] IS NULL) OR ([SpeciesPickList_UV3]"& _ 
                " = @Original_SpeciesPickList_UV3)) AND ([SpeciesPickList_RegistrationUnitGUID] ="& _ 
                " @Original_SpeciesPickList_RegistrationUnitGUID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT"& _ 
                " SpeciesPickList_GUID, SpeciesPickList_Name, SpeciesPickList_Describe, SpeciesPic"& _ 
                "kList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3, SpeciesPickList_Registration"& _ 
                "UnitGUID FROM SpeciesPickList WHERE (SpeciesPickList_GUID = @SpeciesPickList_GUI"& _ 
                "D)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Name", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_Describe", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeciesPickList_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Name", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_Describe", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_Describe", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_Describe", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SpeciesPickList_UV3", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_UV3", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_UV3", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SpeciesPickList_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_Training_DataConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        SpeciesPickList_GUID, SpeciesPickList_Name, SpeciesPickList_Descri"& _ 
                "be, SpeciesPickList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "          SpeciesPickList_RegistrationUnitGUID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM            SpeciesPickL"& _ 
                "ist"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE        (SpeciesPickList_RegistrationUnitGUID = @RegUnit)"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RegUnit", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeciesPickList_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINDataSet.SpeciesPickListDataTable, ByVal RegUnit As System.Guid) As Integer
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
        Public Overloads Overridable Function GetData(ByVal RegUnit As System.Guid) As PELTALINDataSet.SpeciesPickListDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(RegUnit,System.Guid)
            Dim dataTable As PELTALINDataSet.SpeciesPickListDataTable = New PELTALINDataSet.SpeciesPickListDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINDataSet.SpeciesPickListDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "SpeciesPickList")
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
        Public Overloads Overridable Function Delete(ByVal Original_SpeciesPickList_GUID As System.Guid, ByVal Original_SpeciesPickList_Name As String, ByVal Original_SpeciesPickList_Describe As String, ByVal Original_SpeciesPickList_UV1 As String, ByVal Original_SpeciesPickList_UV2 As String, ByVal Original_SpeciesPickList_UV3 As String, ByVal Original_SpeciesPickList_RegistrationUnitGUID As System.Guid) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_SpeciesPickList_GUID,System.Guid)
            If (Original_SpeciesPickList_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SpeciesPickList_Name")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_SpeciesPickList_Name,String)
            End If
            If (Original_SpeciesPickList_Describe Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_SpeciesPickList_Describe,String)
            End If
            If (Original_SpeciesPickList_UV1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_SpeciesPickList_UV1,String)
            End If
            If (Original_SpeciesPickList_UV2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_SpeciesPickList_UV2,String)
            End If
            If (Original_SpeciesPickList_UV3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_SpeciesPickList_UV3,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_SpeciesPickList_RegistrationUnitGUID,System.Guid)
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
        Public Overloads Overridable Function Insert(ByVal SpeciesPickList_GUID As System.Guid, ByVal SpeciesPickList_Name As String, ByVal SpeciesPickList_Describe As String, ByVal SpeciesPickList_UV1 As String, ByVal SpeciesPickList_UV2 As String, ByVal SpeciesPickList_UV3 As String, ByVal SpeciesPickList_RegistrationUnitGUID As System.Guid) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(SpeciesPickList_GUID,System.Guid)
            If (SpeciesPickList_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SpeciesPickList_Name")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(SpeciesPickList_Name,String)
            End If
            If (SpeciesPickList_Describe Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(SpeciesPickList_Describe,String)
            End If
            If (SpeciesPickList_UV1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(SpeciesPickList_UV1,String)
            End If
            If (SpeciesPickList_UV2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(SpeciesPickList_UV2,String)
            End If
            If (SpeciesPickList_UV3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(SpeciesPickList_UV3,String)
            End If
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(SpeciesPickList_RegistrationUnitGUID,System.Guid)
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
        Public Overloads Overridable Function Update(ByVal SpeciesPickList_GUID As System.Guid, ByVal SpeciesPickList_Name As String, ByVal SpeciesPickList_Describe As String, ByVal SpeciesPickList_UV1 As String, ByVal SpeciesPickList_UV2 As String, ByVal SpeciesPickList_UV3 As String, ByVal SpeciesPickList_RegistrationUnitGUID As System.Guid, ByVal Original_SpeciesPickList_GUID As System.Guid, ByVal Original_SpeciesPickList_Name As String, ByVal Original_SpeciesPickList_Describe As String, ByVal Original_SpeciesPickList_UV1 As String, ByVal Original_SpeciesPickList_UV2 As String, ByVal Original_SpeciesPickList_UV3 As String, ByVal Original_SpeciesPickList_RegistrationUnitGUID As System.Guid) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(SpeciesPickList_GUID,System.Guid)
            If (SpeciesPickList_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SpeciesPickList_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(SpeciesPickList_Name,String)
            End If
            If (SpeciesPickList_Describe Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(SpeciesPickList_Describe,String)
            End If
            If (SpeciesPickList_UV1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(SpeciesPickList_UV1,String)
            End If
            If (SpeciesPickList_UV2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(SpeciesPickList_UV2,String)
            End If
            If (SpeciesPickList_UV3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(SpeciesPickList_UV3,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(SpeciesPickList_RegistrationUnitGUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Original_SpeciesPickList_GUID,System.Guid)
            If (Original_SpeciesPickList_Name Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SpeciesPickList_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_SpeciesPickList_Name,String)
            End If
            If (Original_SpeciesPickList_Describe Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_SpeciesPickList_Describe,String)
            End If
            If (Original_SpeciesPickList_UV1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_SpeciesPickList_UV1,String)
            End If
            If (Original_SpeciesPickList_UV2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_SpeciesPickList_UV2,String)
            End If
            If (Original_SpeciesPickList_UV3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_SpeciesPickList_UV3,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_SpeciesPickList_RegistrationUnitGUID,System.Guid)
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
        Public Overloads Overridable Function Update(ByVal SpeciesPickList_Name As String, ByVal SpeciesPickList_Describe As String, ByVal SpeciesPickList_UV1 As String, ByVal SpeciesPickList_UV2 As String, ByVal SpeciesPickList_UV3 As String, ByVal SpeciesPickList_RegistrationUnitGUID As System.Guid, ByVal Original_SpeciesPickList_GUID As System.Guid, ByVal Original_SpeciesPickList_Name As String, ByVal Original_SpeciesPickList_Describe As String, ByVal Original_SpeciesPickList_UV1 As String, ByVal Original_SpeciesPickList_UV2 As String, ByVal Original_SpeciesPickList_UV3 As String, ByVal Original_SpeciesPickList_RegistrationUnitGUID As System.Guid) As Integer
            Return Me.Update(Original_SpeciesPickList_GUID, SpeciesPickList_Name, SpeciesPickList_Describe, SpeciesPickList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3, SpeciesPickList_RegistrationUnitGUID, Original_SpeciesPickList_GUID, Original_SpeciesPickList_Name, Original_SpeciesPickList_Describe, Original_SpeciesPickList_UV1, Original_SpeciesPickList_UV2, Original_SpeciesPickList_UV3, Original_SpeciesPickList_RegistrationUnitGUID)
        End Function
    End Class
    
End Namespace
