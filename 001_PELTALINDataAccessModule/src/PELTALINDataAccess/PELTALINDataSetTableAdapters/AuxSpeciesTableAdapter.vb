' Reads and writes rows of the AuxSpecies SQL Server table for the typed AuxSpeciesDataTable, and
' filters reads by a registration unit GUID. The connection, the data adapter with its insert,
' update and delete commands, and the select command collection are each built on first access
' through their properties, and every command shares the single connection held in _connection.
' Fill and GetData make the collection's command the adapter's SelectCommand before they fill, so
' all reads go through that command. Writes go either through the row-based Update overloads,
' where the adapter picks a command from each row's state, or through the Delete, Insert and
' Update methods, which set command parameters by position and open the connection only for the
' call. SetTransaction enlists every existing command in one transaction that the caller owns, and
' it needs the connection already open.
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
    Public Class AuxSpeciesTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' The adapter and the command collection are created through their properties.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        ''' <summary>
        ''' Shared by every command of this adapter. The first read of Connection creates it from
        ''' the connection string in the application settings but does not open it. Fill, the
        ''' adapter's Update and the Delete, Insert and Update methods open it only for their own
        ''' call, and only when they find it closed.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        ''' <summary>
        ''' Select commands for Fill and GetData, built on the first read of CommandCollection. It
        ''' holds one element, and that command's only parameter, at index 0, is the registration
        ''' unit GUID, which Fill and GetData set before each read.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        ''' <summary>
        ''' Backs ClearBeforeFill. The constructor sets it to True, so Fill empties the target table
        ''' before loading unless a caller first sets it to False.
        ''' </summary>
        Private _clearBeforeFill As Boolean
        
        ''' <summary>
        ''' Attaches one transaction to every command, so that Fill, GetData, the Update overloads,
        ''' Insert and Delete all run inside it. The adapter and the command collection are built
        ''' here if they do not exist yet. The connection must be open and be the one the transaction
        ''' was started on, because SqlClient refuses to run a command whose transaction belongs to
        ''' another connection.
        ''' </summary>
        Public Sub SetTransaction(ByVal inTransaction As System.Data.SqlClient.SqlTransaction)
            Try
                ' The check reads the field rather than the Connection property, so it creates no
                ' connection. The connection must already have been assigned or read through
                ' Connection, and then opened, before a transaction can be attached.
                If Not (Me._connection.State = ConnectionState.Open) Then
                    Throw New ArgumentException("Cannot use a transaction on a closed connection.")
                End If
                ' With this set to False, Update leaves each row's RowState as Added, Modified or
                ' Deleted instead of accepting it. After a rollback the same rows can be sent
                ' again, and after a commit the caller has to call AcceptChanges itself. The
                ' setting stays False for the rest of this instance's life. Reading Adapter here
                ' must come before the field accesses below, which depend on it being set.
                Me.Adapter.AcceptChangesDuringUpdate = False
                ' The single command in the collection is the same object that Fill and GetData
                ' later install as SelectCommand. Reads made after this call therefore also run
                ' inside the transaction, even when SelectCommand is still Nothing at this point.
                For Each item In Me.CommandCollection
                    If (item IsNot Nothing) Then
                        item.Transaction = inTransaction
                    End If
                Next
                ' The field is used directly because the Adapter read above has already guaranteed
                ' that it is set. Each write command is checked on its own, so any command that is
                ' Nothing is skipped and does not cause a failure.
                If (Me._adapter.InsertCommand IsNot Nothing) Then
                    Me._adapter.InsertCommand.Transaction = inTransaction
                End If
                If (Me._adapter.DeleteCommand IsNot Nothing) Then
                    Me._adapter.DeleteCommand.Transaction = inTransaction
                End If
                If (Me._adapter.UpdateCommand IsNot Nothing) Then
                    Me._adapter.UpdateCommand.Transaction = inTransaction
                End If
                ' SelectCommand stays Nothing until the first Fill or GetData assigns it. Once
                ' assigned, it is the same object as CommandCollection(0), so this assignment
                ' repeats the one the loop already made.
                If (Me._adapter.SelectCommand IsNot Nothing) Then
                    Me._adapter.SelectCommand.Transaction = inTransaction
                End If
            Catch ex As Exception
                ' Any exception from this method is caught here, including the closed-connection
                ' check above. It is logged and then rethrown. Commands reached before the failure keep
                ' the new transaction, and the others keep the one they had.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                ' A bare Throw rethrows the same exception object with its stack trace intact, so
                ' callers see where the failure began rather than this line.
                Throw
            End Try
        End Sub
        
        ''' <summary>
        ''' Sets only the ClearBeforeFill default. The connection, the adapter and the commands are
        ''' all built on first use, so constructing the component never touches the database.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        ''' <summary>
        ''' Every member reaches the adapter through this property, except SetTransaction, which
        ''' reads the field only after touching this property once.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' InitAdapter reads Connection for each of the write commands, so the first read
                ' of Adapter can also create the connection from the settings.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        ''' <summary>
        ''' Friend, so only code in this assembly can read or replace the connection. The setter
        ''' also moves every existing write command and collection command onto the new connection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                ' InitConnection runs only on the first read, or on a read while the field is
                ' Nothing; every later read returns the same instance.
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                ' The field is stored before the adapter is touched. If the adapter or the command
                ' collection does not exist yet, reading them below builds them, and their Init
                ' methods read Connection, which now returns this value. Newly built commands and
                ' existing ones therefore end up on the same connection.
                Me._connection = value
                ' Only InsertCommand, DeleteCommand and UpdateCommand are moved directly. The
                ' adapter's SelectCommand is not assigned here, but after a Fill it is
                ' CommandCollection(0), which the loop below moves.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                ' Walks every command in the collection, which holds one, and skips entries that
                ' are Nothing. The length is read through the property, so the array is built
                ' first if it does not exist yet.
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so only this class and derived classes can reach the select commands. The
        ''' property returns the same array instance every time, so a transaction or connection set
        ''' on one of its commands stays in place for later reads.
        ''' </summary>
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
        
        ''' <summary>
        ''' Only Fill reads this value. GetData always fills a new, empty table and ignores it.
        ''' </summary>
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
        
        ''' <summary>
        ''' Builds the adapter, its table mapping and the three write commands in one pass. Each
        ''' parameter list is positional: the Delete, Insert and Update methods below set values by
        ''' index. Adding, removing or reordering a parameter here therefore means changing those
        ''' indexes as well.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            ' Maps the result named Table, the name the adapter gives the first result of a Fill,
            ' onto the dataset table AuxSpecies, so loaded rows land in the typed table.
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "AuxSpecies"
            ' Every column maps to a database column with the same name. A column renamed in the
            ' queries below must be renamed in this list as well.
            tableMapping.ColumnMappings.Add("AuxSpecies_GUID", "AuxSpecies_GUID")
            tableMapping.ColumnMappings.Add("AuxSpecies_RegistrationUnitGUID", "AuxSpecies_RegistrationUnitGUID")
            tableMapping.ColumnMappings.Add("AuxSpecies_DefaultLifeFormGUID", "AuxSpecies_DefaultLifeFormGUID")
            tableMapping.ColumnMappings.Add("AuxSpecies_Symbol", "AuxSpecies_Symbol")
            tableMapping.ColumnMappings.Add("AuxSpecies_ScientificName", "AuxSpecies_ScientificName")
            tableMapping.ColumnMappings.Add("AuxSpecies_ITIS_TSN", "AuxSpecies_ITIS_TSN")
            tableMapping.ColumnMappings.Add("AuxSpecies_Family", "AuxSpecies_Family")
            tableMapping.ColumnMappings.Add("AuxSpecies_Genus", "AuxSpecies_Genus")
            tableMapping.ColumnMappings.Add("AuxSpecies_IsUnknown", "AuxSpecies_IsUnknown")
            tableMapping.ColumnMappings.Add("AuxSpecies_IsUnlisted", "AuxSpecies_IsUnlisted")
            tableMapping.ColumnMappings.Add("AuxSpecies_NotBiological", "AuxSpecies_NotBiological")
            Me._adapter.TableMappings.Add(tableMapping)
            ' Every write command takes its connection from the Connection property, and the
            ' Connection setter later keeps all of them pointing at the same connection.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            ' A row is deleted only when every column still holds the value first read. A row
            ' changed elsewhere since the Fill is left alone, and zero rows are affected. The
            ' nullable columns need the IsNull flag because NULL = NULL is not true in SQL. If the
            ' original Symbol was NULL, the flag is 1 and the IS NULL branch matches. If it was
            ' ABC, the flag is 0 and only [AuxSpecies_Symbol] = ABC can match.
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [AuxSpecies] WHERE (([AuxSpecies_GUID] = @Original_AuxSpecies_GUID) A"& _ 
                "ND ([AuxSpecies_RegistrationUnitGUID] = @Original_AuxSpecies_RegistrationUnitGUI"& _ 
                "D) AND ([AuxSpecies_DefaultLifeFormGUID] = @Original_AuxSpecies_DefaultLifeFormG"& _ 
                "UID) AND ((@IsNull_AuxSpecies_Symbol = 1 AND [AuxSpecies_Symbol] IS NULL) OR ([A"& _ 
                "uxSpecies_Symbol] = @Original_AuxSpecies_Symbol)) AND ((@IsNull_AuxSpecies_Scien"& _ 
                "tificName = 1 AND [AuxSpecies_ScientificName] IS NULL) OR ([AuxSpecies_ScientificN"& _ 
                "ame] = @Original_AuxSpecies_ScientificName)) AND ((@IsNull_AuxSpecies_ITIS_TSN = "& _ 
                "1 AND [AuxSpecies_ITIS_TSN] IS NULL) OR ([AuxSpecies_ITIS_TSN] = @Original_AuxSp"& _ 
                "ecies_ITIS_TSN)) AND ((@IsNull_AuxSpecies_Family = 1 AND [AuxSpecies_Family] IS "& _ 
                "NULL) OR ([AuxSpecies_Family] = @Original_AuxSpecies_Family)) AND ((@IsNull_AuxSp"& _ 
                "ecies_Genus = 1 AND [AuxSpecies_Genus] IS NULL) OR ([AuxSpecies_Genus] = @Origin"& _ 
                "al_AuxSpecies_Genus)) AND ([AuxSpecies_IsUnknown] = @Original_AuxSpecies_IsUnknow"& _ 
                "n) AND ([AuxSpecies_IsUnlisted] = @Original_AuxSpecies_IsUnlisted) AND ([AuxSpeci"& _ 
                "es_NotBiological] = @Original_AuxSpecies_NotBiological))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' Each Original_ parameter reads DataRowVersion.Original, the values the row had when
            ' its changes were last accepted, not the edited values. A size of 0 lets the provider
            ' size each value from what it is given.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_DefaultLifeFormGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_DefaultLifeFormGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' IsNull_ parameters are Int and have SourceColumnNullMapping set to True. During the
            ' adapter's Update they receive 1 when the row's original value is DBNull and 0
            ' otherwise, and that value selects the IS NULL branch of the WHERE clause.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Symbol", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Symbol", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            ' AuxSpecies_ITIS_TSN is a SQL Float, which matches the Double carried by the
            ' Nullable(Of Double) arguments of the Delete, Insert and Update methods.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Family", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Family", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Genus", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            ' AuxSpecies_Genus is sent as VarChar while the other text columns use NVarChar, and
            ' all three write commands use the same type for it.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Genus", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' The three bit columns, like the three GUID columns, have no IsNull flag and are
            ' compared with = alone.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnknown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnknown", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnlisted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnlisted", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_NotBiological", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_NotBiological", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' Its parameters take the Current version of each row, which holds the values as
            ' edited.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' Runs the INSERT and then selects the new row back by its GUID in the same batch.
            ' During the adapter's Update, the returned row refreshes the DataRow, so values set
            ' by the server appear in the table. When called through the Insert method below, the
            ' select result is not read.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [AuxSpecies] ([AuxSpecies_GUID], [AuxSpecies_RegistrationUnitGUID], [Au"& _ 
                "xSpecies_DefaultLifeFormGUID], [AuxSpecies_Symbol], [AuxSpecies_ScientificName], "& _ 
                "[AuxSpecies_ITIS_TSN], [AuxSpecies_Family], [AuxSpecies_Genus], [AuxSpecies_IsUnk"& _ 
                "nown], [AuxSpecies_IsUnlisted], [AuxSpecies_NotBiological]) VALUES (@AuxSpecies_"& _ 
                "GUID, @AuxSpecies_RegistrationUnitGUID, @AuxSpecies_DefaultLifeFormGUID, @AuxSpec"& _ 
                "ies_Symbol, @AuxSpecies_ScientificName, @AuxSpecies_ITIS_TSN, @AuxSpecies_Family"& _ 
                ", @AuxSpecies_Genus, @AuxSpecies_IsUnknown, @AuxSpecies_IsUnlisted, @AuxSpecies_N"& _ 
                "otBiological);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT AuxSpecies"& _ 
                "_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, AuxSpecie"& _ 
                "s_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, Aux"& _ 
                "Species_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiologi"& _ 
                "cal FROM AuxSpecies WHERE (AuxSpecies_GUID = @AuxSpecies_GUID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            ' Parameters 0 to 10 follow the column order of the INSERT, and Insert below fills
            ' them by these indexes.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_DefaultLifeFormGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_DefaultLifeFormGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Symbol", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_ScientificName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Family", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Genus", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_IsUnknown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnknown", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_IsUnlisted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnlisted", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_NotBiological", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_NotBiological", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' Carries both the new values and the originals that the concurrency check needs.
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' Sets every column, including the GUID key, from the Current version, but only where
            ' all columns still match the Original version, using the same IsNull pattern as the
            ' delete. The trailing SELECT looks the row up by the new GUID, so a row whose key was
            ' changed is still found and refreshed.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [AuxSpecies] SET [AuxSpecies_GUID] = @AuxSpecies_GUID, [AuxSpecies_Registr"& _ 
                "ationUnitGUID] = @AuxSpecies_RegistrationUnitGUID, [AuxSpecies_DefaultLifeFormGU"& _ 
                "ID] = @AuxSpecies_DefaultLifeFormGUID, [AuxSpecies_Symbol] = @AuxSpecies_Symbol,"& _ 
                " [AuxSpecies_ScientificName] = @AuxSpecies_ScientificName, [AuxSpecies_ITIS_TSN]"& _ 
                " = @AuxSpecies_ITIS_TSN, [AuxSpecies_Family] = @AuxSpecies_Family, [AuxSpecies_Ge"& _ 
                "nus] = @AuxSpecies_Genus, [AuxSpecies_IsUnknown] = @AuxSpecies_IsUnknown, [AuxSpe"& _ 
                "cies_IsUnlisted] = @AuxSpecies_IsUnlisted, [AuxSpecies_NotBiological] = @AuxSpeci"& _ 
                "es_NotBiological WHERE (([AuxSpecies_GUID] = @Original_AuxSpecies_GUID) AND ([Aux"& _ 
                "Species_RegistrationUnitGUID] = @Original_AuxSpecies_RegistrationUnitGUID) AND (["& _ 
                "AuxSpecies_DefaultLifeFormGUID] = @Original_AuxSpecies_DefaultLifeFormGUID) AND "& _ 
                "((@IsNull_AuxSpecies_Symbol = 1 AND [AuxSpecies_Symbol] IS NULL) OR ([AuxSpecies"& _ 
                "_Symbol] = @Original_AuxSpecies_Symbol)) AND ((@IsNull_AuxSpecies_ScientificName "& _ 
                "= 1 AND [AuxSpecies_ScientificName] IS NULL) OR ([AuxSpecies_ScientificName] = @O"& _ 
                "riginal_AuxSpecies_ScientificName)) AND ((@IsNull_AuxSpecies_ITIS_TSN = 1 AND [Au"& _ 
                "xSpecies_ITIS_TSN] IS NULL) OR ([AuxSpecies_ITIS_TSN] = @Original_AuxSpecies_ITIS"& _ 
                "_TSN)) AND ((@IsNull_AuxSpecies_Family = 1 AND [AuxSpecies_Family] IS NULL) OR (["& _ 
                "AuxSpecies_Family] = @Original_AuxSpecies_Family)) AND ((@IsNull_AuxSpecies_Genus"& _ 
                " = 1 AND [AuxSpecies_Genus] IS NULL) OR ([AuxSpecies_Genus] = @Original_AuxSpecie"& _ 
                "s_Genus)) AND ([AuxSpecies_IsUnknown] = @Original_AuxSpecies_IsUnknown) AND ([Au"& _ 
                "xSpecies_IsUnlisted] = @Original_AuxSpecies_IsUnlisted) AND ([AuxSpecies_NotBiolo"& _ 
                "gical] = @Original_AuxSpecies_NotBiological));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT AuxS"& _ 
                "pecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, Au"& _ 
                "xSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Fami"& _ 
                "ly, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_Not"& _ 
                "Biological FROM AuxSpecies WHERE (AuxSpecies_GUID = @AuxSpecies_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            ' Indexes 0 to 10 carry the new values, in the column order of the SET list.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_GUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_DefaultLifeFormGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_DefaultLifeFormGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Symbol", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_ScientificName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Family", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_Genus", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_IsUnknown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnknown", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_IsUnlisted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnlisted", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AuxSpecies_NotBiological", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_NotBiological", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' Indexes 11 to 26 carry the originals in the order of the WHERE clause: three GUIDs,
            ' then a flag and a value for each of the five nullable columns, then the three bits.
            ' That gives 11 plus 16, the 27 parameters the Update method sets.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_DefaultLifeFormGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_DefaultLifeFormGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Symbol", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Symbol", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Family", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Family", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Genus", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Genus", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnknown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnknown", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnlisted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnlisted", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_NotBiological", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_NotBiological", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        ''' <summary>
        ''' Creates the connection without opening it. It stays closed until a command method or the
        ''' adapter opens it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            ' The connection string comes from the application settings, so reaching a different
            ' database means changing that setting or assigning Connection.
            Me._connection.ConnectionString = Global.PELTALIN.DataAccessModule.My.MySettings.Default.PELTALIN_Training_DataConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            ' An upper bound of 0 gives an array with exactly one element.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            ' Returns every column of the rows that belong to one registration unit. There is no
            ' ORDER BY, so rows arrive in whatever order the server returns them. The CR LF pairs
            ' only lay out the text.
            Me._commandCollection(0).CommandText = "SELECT        AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_De"& _ 
                "faultLifeFormGUID, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS"& _ 
                "_TSN, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         AuxSpecies_Family, AuxSpecies"& _ 
                "_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FR"& _ 
                "OM            AuxSpecies"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE        (AuxSpeci"& _ 
                "es_RegistrationUnitGUID = @RegUnit)"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            ' The single parameter is a UniqueIdentifier of size 16, the byte length of a GUID,
            ' and Fill and GetData set its value at index 0 before every read.
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RegUnit", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        ''' <summary>
        ''' Loads the rows of one registration unit into the caller's table and returns how many
        ''' rows were added or refreshed. The adapter opens the connection if it finds it closed and
        ''' closes it again afterwards. A connection that is already open, such as one carrying a
        ''' transaction, stays open.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINDataSet.AuxSpeciesDataTable, ByVal RegUnit As System.Guid) As Integer
            ' The filtered command is installed as SelectCommand on every call, so each read goes
            ' through CommandCollection(0) with whatever connection and transaction it holds, and
            ' RegUnit overwrites the value from the previous call.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(RegUnit,System.Guid)
            ' With ClearBeforeFill True the table ends up holding only this unit's rows. With it
            ' False the new rows join what is already there. For example, a table holding 5 rows
            ' of another unit plus a unit with 3 rows gives 3 rows when cleared and 8 rows when
            ' not. If the table has a primary key, rows with a matching key are refreshed rather
            ' than added twice.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' A unit with 3 rows in the database returns 3. A unit with none returns 0, and the
            ' table is left empty if it was cleared.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        ''' <summary>
        ''' Runs the same query as Fill but returns a new table every time. ClearBeforeFill has no
        ''' effect because the table starts empty, and the row count from the adapter is discarded.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal RegUnit As System.Guid) As PELTALINDataSet.AuxSpeciesDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(RegUnit,System.Guid)
            Dim dataTable As PELTALINDataSet.AuxSpeciesDataTable = New PELTALINDataSet.AuxSpeciesDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        ''' <summary>
        ''' Sends every changed row of the table through the adapter. Added rows use InsertCommand,
        ''' Modified rows use UpdateCommand, Deleted rows use DeleteCommand, and unchanged rows are
        ''' skipped. The result is the total number of rows affected. A row whose command affects
        ''' zero rows, because its originals no longer match, raises DBConcurrencyException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINDataSet.AuxSpeciesDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINDataSet) As Integer
            ' Updates only the AuxSpecies table of the dataset and leaves its other tables
            ' untouched.
            Return Me.Adapter.Update(dataSet, "AuxSpecies")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            ' Wraps the single row in an array so it takes the same path as the array overload. An
            ' Unchanged row runs no command and returns 0.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            ' Sends only the given rows, using each row's own state to choose its command. An
            ' empty array returns 0.
            Return Me.Adapter.Update(dataRows)
        End Function
        
        ''' <summary>
        ''' Deletes one row directly by its originals, without a DataTable, and returns the number
        ''' of rows affected. The result is 1 when every value still matches the database, and 0
        ''' when the row is gone or any of its columns has changed. Unlike the adapter's Update,
        ''' this method raises no concurrency exception, so the caller must check for 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
            ' Values are set by position and must line up with the sixteen parameters added in
            ' InitAdapter: three GUIDs at 0 to 2, flag and value pairs at 3 to 12, and the bits at
            ' 13 to 15.
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_AuxSpecies_GUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_AuxSpecies_DefaultLifeFormGUID,System.Guid)
            ' A Nothing string sets the flag to 1 and the value to DBNull, so the WHERE clause
            ' matches a NULL column. Any other string sets the flag to 0 and matches by equality.
            If (Original_AuxSpecies_Symbol Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_AuxSpecies_Symbol,String)
            End If
            If (Original_AuxSpecies_ScientificName Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_AuxSpecies_ScientificName,String)
            End If
            ' The test is inverted here because the argument is Nullable: HasValue True gives flag
            ' 0 plus the Double, and no value gives flag 1 plus DBNull. For example, 183.0 is
            ' compared with =, while an empty argument matches only a NULL column.
            If (Original_AuxSpecies_ITIS_TSN.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_AuxSpecies_ITIS_TSN.Value,Double)
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (Original_AuxSpecies_Family Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_AuxSpecies_Family,String)
            End If
            If (Original_AuxSpecies_Genus Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_AuxSpecies_Genus,String)
            End If
            ' A Boolean argument always carries True or False, so the three bits are compared
            ' directly and never sent as NULL.
            Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_AuxSpecies_IsUnknown,Boolean)
            Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_AuxSpecies_IsUnlisted,Boolean)
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_AuxSpecies_NotBiological,Boolean)
            ' Records the state before the call so that the Finally block can put it back.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' Only the Open bit of ConnectionState is tested, so a Closed connection is opened
            ' here. The connection is shared, so opening it through DeleteCommand opens it for
            ' every command.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                ' ExecuteNonQuery returns the number of rows the DELETE removed.
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' Closes the connection only if it was Closed on entry, so a caller that opened
                ' it, for example for SetTransaction, keeps it open. The close also runs when the
                ' command throws.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' Inserts one row built from the given values and returns the rows affected, which is 1 on
        ''' success. The command's trailing SELECT runs, but its result is not read, so values set
        ''' by the server do not reach the caller.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal AuxSpecies_GUID As System.Guid, ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(AuxSpecies_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(AuxSpecies_DefaultLifeFormGUID,System.Guid)
            ' Only Nothing becomes DBNull. Every other string is sent as given, in the column
            ' order that InitAdapter uses.
            If (AuxSpecies_Symbol Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(AuxSpecies_Symbol,String)
            End If
            If (AuxSpecies_ScientificName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(AuxSpecies_ScientificName,String)
            End If
            If (AuxSpecies_ITIS_TSN.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(AuxSpecies_ITIS_TSN.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (AuxSpecies_Family Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(AuxSpecies_Family,String)
            End If
            If (AuxSpecies_Genus Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(AuxSpecies_Genus,String)
            End If
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(AuxSpecies_IsUnknown,Boolean)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(AuxSpecies_IsUnlisted,Boolean)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(AuxSpecies_NotBiological,Boolean)
            ' Follows the same open-and-restore pattern as Delete: the connection is opened only
            ' when it is not open, and closed in Finally only if it was Closed before.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                ' ExecuteNonQuery counts only the rows changed by the INSERT; the SELECT that
                ' follows adds nothing to the count.
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' Updates one row by its originals and returns the rows affected, or 0 when no row still
        ''' matches all the Original values. The key can change: the SET list writes
        ''' AuxSpecies_GUID, while Original_AuxSpecies_GUID locates the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal AuxSpecies_GUID As System.Guid, ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean, ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
            ' Indexes 0 to 10 receive the new values, and a Nothing string or an empty ITIS_TSN is
            ' written as NULL.
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(AuxSpecies_GUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(AuxSpecies_DefaultLifeFormGUID,System.Guid)
            If (AuxSpecies_Symbol Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(AuxSpecies_Symbol,String)
            End If
            If (AuxSpecies_ScientificName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(AuxSpecies_ScientificName,String)
            End If
            If (AuxSpecies_ITIS_TSN.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(AuxSpecies_ITIS_TSN.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (AuxSpecies_Family Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(AuxSpecies_Family,String)
            End If
            If (AuxSpecies_Genus Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(AuxSpecies_Genus,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(AuxSpecies_IsUnknown,Boolean)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(AuxSpecies_IsUnlisted,Boolean)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(AuxSpecies_NotBiological,Boolean)
            ' Indexes 11 to 26 receive the originals with the same flag pattern as Delete: for
            ' each nullable column the flag comes first, then the value.
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_AuxSpecies_GUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_AuxSpecies_DefaultLifeFormGUID,System.Guid)
            If (Original_AuxSpecies_Symbol Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_AuxSpecies_Symbol,String)
            End If
            If (Original_AuxSpecies_ScientificName Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_AuxSpecies_ScientificName,String)
            End If
            ' Inverted as in Delete because the argument is Nullable, so HasValue gives flag 0
            ' together with the value.
            If (Original_AuxSpecies_ITIS_TSN.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_AuxSpecies_ITIS_TSN.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (Original_AuxSpecies_Family Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_AuxSpecies_Family,String)
            End If
            If (Original_AuxSpecies_Genus Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_AuxSpecies_Genus,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_AuxSpecies_IsUnknown,Boolean)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_AuxSpecies_IsUnlisted,Boolean)
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_AuxSpecies_NotBiological,Boolean)
            ' The connection is handled as in Delete and Insert: opened only when it is not
            ' already open, and closed afterwards only if it was Closed on entry.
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
        
        ''' <summary>
        ''' This overload takes no new GUID. It keeps the key unchanged and passes every other value
        ''' on to the full Update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean, ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
            ' Original_AuxSpecies_GUID is passed twice, once as the new GUID and once as the
            ' original. For example, a row with GUID G gets SET [AuxSpecies_GUID] = G and WHERE
            ' [AuxSpecies_GUID] = G, so its key stays G and the trailing SELECT finds it by G.
            Return Me.Update(Original_AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological, Original_AuxSpecies_GUID, Original_AuxSpecies_RegistrationUnitGUID, Original_AuxSpecies_DefaultLifeFormGUID, Original_AuxSpecies_Symbol, Original_AuxSpecies_ScientificName, Original_AuxSpecies_ITIS_TSN, Original_AuxSpecies_Family, Original_AuxSpecies_Genus, Original_AuxSpecies_IsUnknown, Original_AuxSpecies_IsUnlisted, Original_AuxSpecies_NotBiological)
        End Function
    End Class
    
End Namespace
