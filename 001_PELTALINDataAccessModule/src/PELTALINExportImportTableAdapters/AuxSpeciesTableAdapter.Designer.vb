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
    Public Class AuxSpeciesTableAdapter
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
            tableMapping.DataSetTable = "AuxSpecies"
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
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [AuxSpecies] WHERE (([AuxSpecies_GUID] = @Original_AuxSpecies_GUID) "& _ 
                "AND ([AuxSpecies_RegistrationUnitGUID] = @Original_AuxSpecies_RegistrationUnitGU"& _ 
                "ID) AND ([AuxSpecies_DefaultLifeFormGUID] = @Original_AuxSpecies_DefaultLifeForm"& _ 
                "GUID) AND ((@IsNull_AuxSpecies_Symbol = 1 AND [AuxSpecies_Symbol] IS NULL) OR (["& _ 
                "AuxSpecies_Symbol] = @Original_AuxSpecies_Symbol)) AND ((@IsNull_AuxSpecies_Scie"& _ 
                "ntificName = 1 AND [AuxSpecies_ScientificName] IS NULL) OR ([AuxSpecies_Scientif"& _ 
                "icName] = @Original_AuxSpecies_ScientificName)) AND ((@IsNull_AuxSpecies_ITIS_TSN"& _ 
                " = 1 AND [AuxSpecies_ITIS_TSN] IS NULL) OR ([AuxSpecies_ITIS_TSN] = @Original_Au"& _ 
                "xSpecies_ITIS_TSN)) AND ((@IsNull_AuxSpecies_Family = 1 AND [AuxSpecies_Family] I"& _ 
                "S NULL) OR ([AuxSpecies_Family] = @Original_AuxSpecies_Family)) AND ((@IsNull_Aux"& _ 
                "Species_Genus = 1 AND [AuxSpecies_Genus] IS NULL) OR ([AuxSpecies_Genus] = @Origi"& _ 
                "nal_AuxSpecies_Genus)) AND ([AuxSpecies_IsUnknown] = @Original_AuxSpecies_IsUnkno"& _ 
                "wn) AND ([AuxSpecies_IsUnlisted] = @Original_AuxSpecies_IsUnlisted) AND ([AuxSpec"& _ 
                "ies_NotBiological] = @Original_AuxSpecies_NotBiological))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_GUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_RegistrationUnitGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_RegistrationUnitGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_DefaultLifeFormGUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_DefaultLifeFormGUID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Symbol", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Symbol", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Symbol", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ScientificName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ScientificName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_ITIS_TSN", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_ITIS_TSN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Family", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Family", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Family", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AuxSpecies_Genus", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_Genus", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_Genus", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnknown", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnknown", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_IsUnlisted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_IsUnlisted", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AuxSpecies_NotBiological", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AuxSpecies_NotBiological", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [AuxSpecies] ([AuxSpecies_GUID], [AuxSpecies_RegistrationUnitGUID], ["& _ 
                "AuxSpecies_DefaultLifeFormGUID], [AuxSpecies_Symbol], [AuxSpecies_ScientificName"& _ 
                "], [AuxSpecies_ITIS_TSN], [AuxSpecies_Family], [AuxSpecies_Genus], [AuxSpecies_I"& _ 
                "sUnknown], [AuxSpecies_IsUnlisted], [AuxSpecies_NotBiological]) VALUES (@AuxSpec"& _ 
                "ies_GUID, @AuxSpecies_RegistrationUnitGUID, @AuxSpecies_DefaultLifeFormGUID, @Au"& _ 
                "xSpecies_Symbol, @AuxSpecies_ScientificName, @AuxSpecies_ITIS_TSN, @AuxSpecies_F"& _ 
                "amily, @AuxSpecies_Genus, @AuxSpecies_IsUnknown, @AuxSpecies_IsUnlisted, @AuxSpec"& _ 
                "ies_NotBiological)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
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
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [AuxSpecies] SET [AuxSpecies_GUID] = @AuxSpecies_GUID, [AuxSpecies_Registr"& _ 
                "ationUnitGUID] = @AuxSpecies_RegistrationUnitGUID, [AuxSpecies_DefaultLifeFormGU"& _ 
                "ID] = @AuxSpecies_DefaultLifeFormGUID, [AuxSpecies_Symbol] = @AuxSpecies_Symbol,"& _ 
                " [AuxSpecies_ScientificName] = @AuxSpecies_ScientificName, [AuxSpecies_ITIS_TSN]"& _ 
                " = @AuxSpecies_ITIS_TSN, [AuxSpecies_Family] = @AuxSpecies_Family, [AuxSpecies_G"& _ 
                "enus] = @AuxSpecies_Genus, [AuxSpecies_IsUnknown] = @AuxSpecies_IsUnknown, [AuxSp"& _ 
                "ecies_IsUnlisted] = @AuxSpecies_IsUnlisted, [AuxSpecies_NotBiological] = @AuxSpec"& _ 
                "ies_NotBiological WHERE (([AuxSpecies_GUID] = @Original_AuxSpecies_GUID) AND (["& _ 
                "AuxSpecies_RegistrationUnitGUID] = @Original_AuxSpecies_RegistrationUnitGUID) AN"& _ 
                "D ([AuxSpecies_DefaultLifeFormGUID] = @Original_AuxSpecies_DefaultLifeFormGUID) "& _ 
                "AND ((@IsNull_AuxSpecies_Symbol = 1 AND [AuxSpecies_Symbol] IS NULL) OR ([AuxSpe"& _ 
                "cies_Symbol] = @Original_AuxSpecies_Symbol)) AND ((@IsNull_AuxSpecies_ScientificN"& _ 
                "ame = 1 AND [AuxSpecies_ScientificName] IS NULL) OR ([AuxSpecies_ScientificName] "& _ 
                "= @Original_AuxSpecies_ScientificName)) AND ((@IsNull_AuxSpecies_ITIS_TSN = 1 AN"& _ 
                "D [AuxSpecies_ITIS_TSN] IS NULL) OR ([AuxSpecies_ITIS_TSN] = @Original_AuxSpecie"& _ 
                "s_ITIS_TSN)) AND ((@IsNull_AuxSpecies_Family = 1 AND [AuxSpecies_Family] IS NULL)"& _ 
                " OR ([AuxSpecies_Family] = @Original_AuxSpecies_Family)) AND ((@IsNull_AuxSpecie"& _ 
                "s_Genus = 1 AND [AuxSpecies_Genus] IS NULL) OR ([AuxSpecies_Genus] = @Original_A"& _ 
                "uxSpecies_Genus)) AND ([AuxSpecies_IsUnknown] = @Original_AuxSpecies_IsUnknown) "& _ 
                "AND ([AuxSpecies_IsUnlisted] = @Original_AuxSpecies_IsUnlisted) AND ([AuxSpecies_"& _ 
                "NotBiological] = @Original_AuxSpecies_NotBiological));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT AuxSpecies_GUID, AuxSpe"& _ 
                "cies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, AuxSpecies_Symbol, Au"& _ 
                "xSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus"& _ 
                ", AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological FROM Aux"& _ 
                "Species WHERE (AuxSpecies_GUID = @AuxSpecies_GUID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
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
            Me._commandCollection(0).CommandText = "SELECT     AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultL"& _ 
                "ifeFormGUID, AuxSpecies_Symbol, AuxSpecies_ScientificName, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      AuxS"& _ 
                "pecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSp"& _ 
                "ecies_IsUnlisted, AuxSpecies_NotBiological"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         AuxSpecies"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.AuxSpeciesDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As PELTALINExportImport.AuxSpeciesDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.AuxSpeciesDataTable = New PELTALINExportImport.AuxSpeciesDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.AuxSpeciesDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "AuxSpecies")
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
        Public Overloads Overridable Function Delete(ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_AuxSpecies_GUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_AuxSpecies_DefaultLifeFormGUID,System.Guid)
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
            Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_AuxSpecies_IsUnknown,Boolean)
            Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_AuxSpecies_IsUnlisted,Boolean)
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_AuxSpecies_NotBiological,Boolean)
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
        Public Overloads Overridable Function Insert(ByVal AuxSpecies_GUID As System.Guid, ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(AuxSpecies_GUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(AuxSpecies_RegistrationUnitGUID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(AuxSpecies_DefaultLifeFormGUID,System.Guid)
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
        Public Overloads Overridable Function Update(ByVal AuxSpecies_GUID As System.Guid, ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean, ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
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
        Public Overloads Overridable Function Update(ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean, ByVal Original_AuxSpecies_GUID As System.Guid, ByVal Original_AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal Original_AuxSpecies_DefaultLifeFormGUID As System.Guid, ByVal Original_AuxSpecies_Symbol As String, ByVal Original_AuxSpecies_ScientificName As String, ByVal Original_AuxSpecies_ITIS_TSN As Global.System.Nullable(Of Double), ByVal Original_AuxSpecies_Family As String, ByVal Original_AuxSpecies_Genus As String, ByVal Original_AuxSpecies_IsUnknown As Boolean, ByVal Original_AuxSpecies_IsUnlisted As Boolean, ByVal Original_AuxSpecies_NotBiological As Boolean) As Integer
            Return Me.Update(Original_AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological, Original_AuxSpecies_GUID, Original_AuxSpecies_RegistrationUnitGUID, Original_AuxSpecies_DefaultLifeFormGUID, Original_AuxSpecies_Symbol, Original_AuxSpecies_ScientificName, Original_AuxSpecies_ITIS_TSN, Original_AuxSpecies_Family, Original_AuxSpecies_Genus, Original_AuxSpecies_IsUnknown, Original_AuxSpecies_IsUnlisted, Original_AuxSpecies_NotBiological)
        End Function
        
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Me.Adapter
        End Function
        
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                '3. If the UpdateCommand is not empty use that to get the transaction
                If Not IsNothing(Adapter.UpdateCommand.Transaction) Then
                    Return Adapter.UpdateCommand.Transaction
                Else
                    '2. If the UpdateCommand is empty try the InsertCommand
                    If Not IsNothing(Adapter.InsertCommand.Transaction) Then
                        Return Adapter.InsertCommand.Transaction
                    Else
                        '1. If the InsertCommand is empty try the DeleteCommand
                        If Not IsNothing(Adapter.DeleteCommand.Transaction) Then
                            Return Adapter.DeleteCommand.Transaction
                        Else
                            'all commands are empty try the SelectCommand
                            If Not IsNothing(Adapter.SelectCommand) AndAlso Not IsNothing(Adapter.SelectCommand.Transaction) Then
                                Return Adapter.SelectCommand.Transaction
                            Else
                                Return Nothing
                            End If
                        End If
                    End If
                End If
            End Get
            Set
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
