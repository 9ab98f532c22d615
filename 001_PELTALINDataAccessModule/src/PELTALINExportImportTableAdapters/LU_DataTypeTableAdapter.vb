' Reads and writes rows of the LU_DataType table in SQL Server for the typed PELTALINExportImport
' dataset. It does this in two ways: by filling and saving whole LU_DataTypeDataTable objects
' through a SqlDataAdapter, or by running single delete, insert and update statements from
' explicit column values. The adapter, the connection and the one-element select command array are
' each built on first access, and each command is bound to the shared SqlConnection current at
' that moment. Fill and GetData install the array's select command as the adapter's SelectCommand
' before loading. Delete and update match on every original column value, so a row changed since
' it was read is left untouched. The Connection and Transaction setters re-point every built
' command so they stay on one connection.
Namespace PELTALINExportImportTableAdapters

    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True), _
     Global.System.ComponentModel.DataObjectAttribute(True), _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" & _
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
    Public Class LU_DataTypeTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Created by InitAdapter on first read of the Adapter property. It holds the table mapping
        ''' and the delete, insert and update commands, and gets its SelectCommand only when Fill or
        ''' GetData runs.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        ''' <summary>
        ''' Built from the settings connection string on first read of Connection, unless a caller
        ''' assigns one first. Each command created afterwards is bound to whatever this holds at
        ''' that moment.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection

        ''' <summary>
        ''' Array of query commands, one element here, built on first read of CommandCollection.
        ''' Element 0 is the plain SELECT of all eight columns used by Fill and GetData.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand

        ''' <summary>
        ''' When True, Fill empties the target table before loading. The constructor sets it True,
        ''' so a caller must turn it off to merge loaded rows into an existing table.
        ''' </summary>
        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            ' Only the clear flag is set here. No connection or command is created until a member
            ' first needs one, so constructing this object does not touch the database or the
            ' settings.
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' The first read builds the adapter and its three modifying commands, and later
                ' reads return the same instance. Parameter values written by one Delete, Insert
                ' or Update call therefore stay on the command objects until the next call
                ' overwrites them.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                ' Creates the settings-based connection only when none has been assigned. A
                ' connection set through the setter before first use replaces it entirely, and no
                ' default connection is ever built.
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(value As Global.System.Data.SqlClient.SqlConnection)
                ' The field is stored before Adapter and CommandCollection are read below. If
                ' those are still unbuilt, reading them now runs InitAdapter and
                ' InitCommandCollection, which take Me.Connection and so already pick up this
                ' value instead of creating a settings-based connection.
                Me._connection = value
                ' Each modifying command is re-pointed only if it exists. InitAdapter creates all
                ' three, so once the adapter is built every one of them moves to the new
                ' connection.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                ' The select command lives in the collection rather than on the adapter. Looping
                ' over the collection also re-points the object that Fill installs as
                ' SelectCommand, because it is the same command instance.
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i), Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                ' Built once. Fill, GetData and the Connection and Transaction setters all go
                ' through this property, so whichever runs first creates the select command on the
                ' connection current at that time.
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitAdapter()
            ' Builds the adapter and its three modifying commands. It reads Me.Connection for each
            ' command, so it may in turn create the settings-based connection if none exists yet.
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            ' A SELECT's result set arrives under the default source name "Table", and this
            ' mapping routes it to the dataset table LU_DataType. Update(dataSet) passes that same
            ' name, so renaming either side breaks both loading and saving.
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "LU_DataType"
            ' Eight identity mappings, one per table column, in the same order as the select list.
            ' The names must match the LU_DataTypeDataTable columns for Fill and Update to pair
            ' values with columns.
            tableMapping.ColumnMappings.Add("LU_DataType_GUID", "LU_DataType_GUID")
            tableMapping.ColumnMappings.Add("LU_DataType_Name", "LU_DataType_Name")
            tableMapping.ColumnMappings.Add("LU_DataType_Description", "LU_DataType_Description")
            tableMapping.ColumnMappings.Add("LU_DataType_Precision", "LU_DataType_Precision")
            tableMapping.ColumnMappings.Add("LU_DataType_DefaultValue", "LU_DataType_DefaultValue")
            tableMapping.ColumnMappings.Add("LU_DataType_MinimumValue", "LU_DataType_MinimumValue")
            tableMapping.ColumnMappings.Add("LU_DataType_MaximumValue", "LU_DataType_MaximumValue")
            tableMapping.ColumnMappings.Add("LU_DataType_ValueLength", "LU_DataType_ValueLength")
            Me._adapter.TableMappings.Add(tableMapping)
            ' Used both by Adapter.Update for rows marked deleted and by the Delete method below.
            ' Its parameter order fixes the indexes 0 to 9 that Delete writes to.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            ' The row is removed only if every column still equals its originally read value. The
            ' two nullable text columns use a flag parameter because an equality test against NULL
            ' is never true in SQL. The Boolean columns use plain equality, so their original
            ' values must be non-null to match.
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [LU_DataType] WHERE (([LU_DataType_GUID] = @Original_LU_DataType_GUID" & _
                ") AND ((@IsNull_LU_DataType_Name = 1 AND [LU_DataType_Name] IS NULL) OR ([LU_Da" & _
                "taType_Name] = @Original_LU_DataType_Name)) AND ((@IsNull_LU_DataType_Descriptio" & _
                "n = 1 AND [LU_DataType_Description] IS NULL) OR ([LU_DataType_Description] = @Or" & _
                "iginal_LU_DataType_Description)) AND ([LU_DataType_Precision] = @Original_LU_Dat" & _
                "aType_Precision) AND ([LU_DataType_DefaultValue] = @Original_LU_DataType_Default" & _
                "Value) AND ([LU_DataType_MinimumValue] = @Original_LU_DataType_MinimumValue) AND" & _
                " ([LU_DataType_MaximumValue] = @Original_LU_DataType_MaximumValue) AND ([LU_Data" & _
                "Type_ValueLength] = @Original_LU_DataType_ValueLength))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' Parameters taking DataRowVersion.Original read the value the row had when loaded,
            ' not the edited one. This way the WHERE clause describes the row as it was read.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            ' The True argument is SourceColumnNullMapping. During Adapter.Update this Int flag
            ' becomes 1 when the original Name is DBNull and 0 otherwise, which switches the IS
            ' NULL branch of the WHERE clause on or off.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            ' This and the next four columns are typed SqlDbType.Bit, matching the Boolean
            ' arguments taken by Delete, Insert and Update.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Shared by Adapter.Update for added rows and by the Insert method. Its eight
            ' parameters at indexes 0 to 7 follow the column order of the VALUES list.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' The client supplies the GUID key itself. The statement returns no result set, so
            ' nothing is read back into the DataRow after an insert.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [LU_DataType] ([LU_DataType_GUID], [LU_DataType_Name], [LU_DataType_D" & _
                "escription], [LU_DataType_Precision], [LU_DataType_DefaultValue], [LU_DataType_M" & _
                "inimumValue], [LU_DataType_MaximumValue], [LU_DataType_ValueLength]) VALUES (@LU" & _
                "_DataType_GUID, @LU_DataType_Name, @LU_DataType_Description, @LU_DataType_Precis" & _
                "ion, @LU_DataType_DefaultValue, @LU_DataType_MinimumValue, @LU_DataType_MaximumV" & _
                "alue, @LU_DataType_ValueLength);"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            ' Insert parameters use DataRowVersion.Current, so a row saved through Adapter.Update
            ' sends its present values.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Has eighteen parameters: indexes 0 to 7 carry the new values, and 8 to 17 carry the
            ' original values with their null flags. This is the order the explicit Update method
            ' fills them in.
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' The SET clause may change the GUID key itself, while the WHERE clause applies the
            ' same all-columns test as the delete. The trailing SELECT, keyed on the new GUID,
            ' returns the saved row, which a batch Adapter.Update copies back into the DataRow
            ' under the command's default UpdatedRowSource setting.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [LU_DataType] SET [LU_DataType_GUID] = @LU_DataType_GUID, [LU_DataType_Nam" & _
                "e] = @LU_DataType_Name, [LU_DataType_Description] = @LU_DataType_Description, [L" & _
                "U_DataType_Precision] = @LU_DataType_Precision, [LU_DataType_DefaultValue] = @LU" & _
                "_DataType_DefaultValue, [LU_DataType_MinimumValue] = @LU_DataType_MinimumValue, " & _
                "[LU_DataType_MaximumValue] = @LU_DataType_MaximumValue, [LU_DataType_ValueLength" & _
                "] = @LU_DataType_ValueLength WHERE (([LU_DataType_GUID] = @Original_LU_DataType_" & _
                "GUID) AND ((@IsNull_LU_DataType_Name = 1 AND [LU_DataType_Name] IS NULL) OR ([LU" & _
                "_DataType_Name] = @Original_LU_DataType_Name)) AND ((@IsNull_LU_DataType_Descrip" & _
                "tion = 1 AND [LU_DataType_Description] IS NULL) OR ([LU_DataType_Description] = " & _
                "@Original_LU_DataType_Description)) AND ([LU_DataType_Precision] = @Original_LU_" & _
                "DataType_Precision) AND ([LU_DataType_DefaultValue] = @Original_LU_DataType_Defa" & _
                "ultValue) AND ([LU_DataType_MinimumValue] = @Original_LU_DataType_MinimumValue) " & _
                "AND ([LU_DataType_MaximumValue] = @Original_LU_DataType_MaximumValue) AND ([LU_D" & _
                "ataType_ValueLength] = @Original_LU_DataType_ValueLength));" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECT LU_DataT" & _
                "ype_GUID, LU_DataType_Name, LU_DataType_Description, LU_DataType_Precision, LU_D" & _
                "ataType_DefaultValue, LU_DataType_MinimumValue, LU_DataType_MaximumValue, LU_Dat" & _
                "aType_ValueLength FROM LU_DataType WHERE (LU_DataType_GUID = @LU_DataType_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            ' New values use the Current version at indexes 0 to 7. The GUID here is also the key
            ' of the trailing SELECT.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The original values from index 8 onward mirror the delete command's ten parameters,
            ' including the two SourceColumnNullMapping flags at indexes 9 and 11.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_GUID", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Name", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Name", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Name", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_LU_DataType_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Description", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_Precision", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_Precision", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_DefaultValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_DefaultValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MinimumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MinimumValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_MaximumValue", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_MaximumValue", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LU_DataType_ValueLength", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LU_DataType_ValueLength", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            ' The connection string comes from application settings. The connection is only
            ' created here; it is opened later by the adapter or by the single-statement methods
            ' when a command runs.
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_DALRADEXConnectionString
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitCommandCollection()
            ' An array declared with upper bound 0 has exactly one element, so
            ' CommandCollection.Length is 1 and only index 0 is valid.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            ' Selects all eight columns in table order with no WHERE clause, so every row of
            ' LU_DataType is loaded. The embedded carriage returns, line feeds and tabs only lay
            ' out the SQL text.
            Me._commandCollection(0).CommandText = "SELECT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_GUID]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_Name]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_Description]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_Precision]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_De" & _
                "faultValue]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_MinimumValue]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_MaximumValue]," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "[LU_DataType_ValueLength]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "L" & _
                "U_DataType"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, True)> _
        Public Overloads Overridable Function Fill(dataTable As PELTALINExportImport.LU_DataTypeDataTable) As Integer
            ' The select command is installed on every call, because InitAdapter does not set
            ' SelectCommand. The Transaction getter reads that command only once it is present.
            Me.Adapter.SelectCommand = CommandCollection(0)
            ' With the flag True, the table is emptied first, so afterwards it holds exactly what
            ' the query returned. With it False, loaded rows refresh existing rows that share a
            ' primary key, if the table defines one, and are otherwise appended.
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            ' Adapter.Fill opens the connection if it is closed and closes it again afterwards.
            ' The returned count is the number of rows added or refreshed, e.g. 12 for a table
            ' holding 12 rows after a clearing fill.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], True)> _
        Public Overloads Overridable Function GetData() As PELTALINExportImport.LU_DataTypeDataTable
            ' Uses the same select command as Fill but loads into a new table, so ClearBeforeFill
            ' has no effect here. The row count from Adapter.Fill is discarded.
            Me.Adapter.SelectCommand = CommandCollection(0)
            Dim dataTable As PELTALINExportImport.LU_DataTypeDataTable = New PELTALINExportImport.LU_DataTypeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(dataTable As PELTALINExportImport.LU_DataTypeDataTable) As Integer
            ' Runs the insert, update or delete command for each added, modified or deleted row in
            ' the table. If an update or delete matches zero rows because of the original-value
            ' test, Adapter.Update raises a DBConcurrencyException.
            Return Me.Adapter.Update(dataTable)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(dataSet As PELTALINExportImport) As Integer
            ' Saves only the dataset table named LU_DataType, the same name used in the table
            ' mapping.
            Return Me.Adapter.Update(dataSet, "LU_DataType")
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(dataRow As Global.System.Data.DataRow) As Integer
            ' Wraps the single row in a one-element array so it goes through the row-array
            ' overload of Adapter.Update. The row's RowState chooses which command runs, and an
            ' unchanged row sends nothing and yields 0.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(dataRows() As Global.System.Data.DataRow) As Integer
            ' Each row is saved according to its RowState, and the return value is the total
            ' number of rows the commands affected.
            Return Me.Adapter.Update(dataRows)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, True)> _
        Public Overloads Overridable Function Delete(Original_LU_DataType_GUID As System.Guid, Original_LU_DataType_Name As String, Original_LU_DataType_Description As String, Original_LU_DataType_Precision As Boolean, Original_LU_DataType_DefaultValue As Boolean, Original_LU_DataType_MinimumValue As Boolean, Original_LU_DataType_MaximumValue As Boolean, Original_LU_DataType_ValueLength As Boolean) As Integer
            ' Writes by index into the delete command, so these positions must stay in step with
            ' the Parameters.Add order in InitAdapter.
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_LU_DataType_GUID, System.Guid)
            ' A Nothing name means the original was NULL: flag 1 together with DBNull selects the
            ' IS NULL branch of the WHERE clause. Otherwise flag 0 disables that branch, and the
            ' equality test against the passed name must hold.
            If (Original_LU_DataType_Name Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_LU_DataType_Name, String)
            End If
            If (Original_LU_DataType_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_LU_DataType_Description, String)
            End If
            ' The Boolean originals have no null flag, so they are always sent as values and
            ' compared with plain equality.
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_LU_DataType_Precision, Boolean)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_LU_DataType_DefaultValue, Boolean)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_LU_DataType_MinimumValue, Boolean)
            Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_LU_DataType_MaximumValue, Boolean)
            Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_LU_DataType_ValueLength, Boolean)
            ' The state is captured before opening. The Finally block can then leave open a
            ' connection the caller had opened, for example inside a transaction, and close only
            ' one this method opened itself.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' The bitwise test checks the Open bit. A Closed connection has state 0, and 0 And
            ' Open is 0, which differs from Open, so the connection is opened.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open()
            End If
            Try
                ' Returns the number of rows matching the key and every original value. A result
                ' of 0 means none matched, and that is reported only through this value, not by an
                ' exception.
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' Runs even when ExecuteNonQuery throws, so a connection opened by this method is
                ' closed on both success and failure.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, True)> _
        Public Overloads Overridable Function Insert(LU_DataType_GUID As System.Guid, LU_DataType_Name As String, LU_DataType_Description As String, LU_DataType_Precision As Boolean, LU_DataType_DefaultValue As Boolean, LU_DataType_MinimumValue As Boolean, LU_DataType_MaximumValue As Boolean, LU_DataType_ValueLength As Boolean) As Integer
            ' Writes the eight insert parameters at indexes 0 to 7. A Nothing string becomes
            ' DBNull so the column is stored as NULL, while the GUID and the Boolean values are
            ' sent as given.
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(LU_DataType_GUID, System.Guid)
            If (LU_DataType_Name Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(LU_DataType_Name, String)
            End If
            If (LU_DataType_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(LU_DataType_Description, String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LU_DataType_Precision, Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(LU_DataType_DefaultValue, Boolean)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(LU_DataType_MinimumValue, Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(LU_DataType_MaximumValue, Boolean)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(LU_DataType_ValueLength, Boolean)
            ' Uses the same open-if-needed pattern as Delete: the connection is opened only when
            ' not already open, and closed afterwards only if it started closed.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open()
            End If
            Try
                ' A database error such as a constraint violation surfaces as a SqlException from
                ' ExecuteNonQuery. This happens after the Finally block has closed any connection
                ' opened here.
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overloads Overridable Function Update(LU_DataType_GUID As System.Guid, LU_DataType_Name As String, LU_DataType_Description As String, LU_DataType_Precision As Boolean, LU_DataType_DefaultValue As Boolean, LU_DataType_MinimumValue As Boolean, LU_DataType_MaximumValue As Boolean, LU_DataType_ValueLength As Boolean, Original_LU_DataType_GUID As System.Guid, Original_LU_DataType_Name As String, Original_LU_DataType_Description As String, Original_LU_DataType_Precision As Boolean, Original_LU_DataType_DefaultValue As Boolean, Original_LU_DataType_MinimumValue As Boolean, Original_LU_DataType_MaximumValue As Boolean, Original_LU_DataType_ValueLength As Boolean) As Integer
            ' Indexes 0 to 7 receive the new values, with Nothing strings becoming DBNull as in
            ' Insert.
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(LU_DataType_GUID, System.Guid)
            If (LU_DataType_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(LU_DataType_Name, String)
            End If
            If (LU_DataType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LU_DataType_Description, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LU_DataType_Precision, Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(LU_DataType_DefaultValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(LU_DataType_MinimumValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LU_DataType_MaximumValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(LU_DataType_ValueLength, Boolean)
            ' Indexes 8 to 17 receive the originals with the same flag-and-value pairing as
            ' Delete, shifted by 8. For example, a Nothing original description sets index 11 to 1
            ' and index 12 to DBNull.
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_LU_DataType_GUID, System.Guid)
            If (Original_LU_DataType_Name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_LU_DataType_Name, String)
            End If
            If (Original_LU_DataType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_LU_DataType_Description, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_LU_DataType_Precision, Boolean)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_LU_DataType_DefaultValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_LU_DataType_MinimumValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_LU_DataType_MaximumValue, Boolean)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_LU_DataType_ValueLength, Boolean)
            ' Uses the same open-and-restore pattern as Delete. The trailing SELECT in the command
            ' text produces a result set that ExecuteNonQuery discards, and the returned count
            ' covers only the UPDATE.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overloads Overridable Function Update(LU_DataType_Name As String, LU_DataType_Description As String, LU_DataType_Precision As Boolean, LU_DataType_DefaultValue As Boolean, LU_DataType_MinimumValue As Boolean, LU_DataType_MaximumValue As Boolean, LU_DataType_ValueLength As Boolean, Original_LU_DataType_GUID As System.Guid, Original_LU_DataType_Name As String, Original_LU_DataType_Description As String, Original_LU_DataType_Precision As Boolean, Original_LU_DataType_DefaultValue As Boolean, Original_LU_DataType_MinimumValue As Boolean, Original_LU_DataType_MaximumValue As Boolean, Original_LU_DataType_ValueLength As Boolean) As Integer
            ' Convenience overload without a new GUID. It passes the original GUID as the new key
            ' value, so the row keeps its key and only the other seven columns can change.
            Return Me.Update(Original_LU_DataType_GUID, LU_DataType_Name, LU_DataType_Description, LU_DataType_Precision, LU_DataType_DefaultValue, LU_DataType_MinimumValue, LU_DataType_MaximumValue, LU_DataType_ValueLength, Original_LU_DataType_GUID, Original_LU_DataType_Name, Original_LU_DataType_Description, Original_LU_DataType_Precision, Original_LU_DataType_DefaultValue, Original_LU_DataType_MinimumValue, Original_LU_DataType_MaximumValue, Original_LU_DataType_ValueLength)
        End Function

        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            ' Exposes the same adapter instance, building it on first call, so callers can work
            ' with its commands directly. Any change made there also affects Fill, GetData and
            ' every Update overload of this class.
            Return Me.Adapter
        End Function

        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                ' The getter reports the first transaction it finds, checking the update, insert,
                ' delete and select commands in that order. The setter assigns one transaction to
                ' all of them, so normally they agree.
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
                ' Each command is moved onto the transaction's own connection because SqlClient
                ' requires a command's connection to match its transaction's connection. The
                ' update, delete and insert commands and every command in the collection, which
                ' supplies the select command, are bound here; clearing the transaction leaves
                ' each command on its current connection.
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
                ' The loop reaches the select command even before Fill installs it on the adapter,
                ' so a later Fill or GetData also runs inside the assigned transaction.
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
