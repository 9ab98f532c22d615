Namespace PELTALINExportImportTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True), _
     Global.System.ComponentModel.DataObjectAttribute(True), _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSD" & _
        "esigner, Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
    Public Class SampleAttributeTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand

        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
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
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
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
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "SampleAttribute"
            tableMapping.ColumnMappings.Add("SampleAtt_GUID", "SampleAtt_GUID")
            tableMapping.ColumnMappings.Add("SampleAtt_Method_GUID", "SampleAtt_Method_GUID")
            tableMapping.ColumnMappings.Add("SampleAtt_FieldName", "SampleAtt_FieldName")
            tableMapping.ColumnMappings.Add("SampleAtt_Caption", "SampleAtt_Caption")
            tableMapping.ColumnMappings.Add("SampleAtt_Order", "SampleAtt_Order")
            tableMapping.ColumnMappings.Add("SampleAtt_ReadOnly", "SampleAtt_ReadOnly")
            tableMapping.ColumnMappings.Add("SampleAtt_Unit_GUID", "SampleAtt_Unit_GUID")
            tableMapping.ColumnMappings.Add("SampleAtt_DataType_GUID", "SampleAtt_DataType_GUID")
            tableMapping.ColumnMappings.Add("SampleAtt_DecimalPlaces", "SampleAtt_DecimalPlaces")
            tableMapping.ColumnMappings.Add("SampleAtt_Calculation", "SampleAtt_Calculation")
            tableMapping.ColumnMappings.Add("SampleAtt_Value_Default", "SampleAtt_Value_Default")
            tableMapping.ColumnMappings.Add("SampleAtt_Value_Minimum", "SampleAtt_Value_Minimum")
            tableMapping.ColumnMappings.Add("SampleAtt_Value_Length", "SampleAtt_Value_Length")
            tableMapping.ColumnMappings.Add("SampleAtt_DisplayLength", "SampleAtt_DisplayLength")
            tableMapping.ColumnMappings.Add("SampleAtt_AllowNull", "SampleAtt_AllowNull")
            tableMapping.ColumnMappings.Add("SampleAtt_Visible", "SampleAtt_Visible")
            tableMapping.ColumnMappings.Add("SampleAtt_Description", "SampleAtt_Description")
            tableMapping.ColumnMappings.Add("SampleAtt_DataLevel_GUID", "SampleAtt_DataLevel_GUID")
            tableMapping.ColumnMappings.Add("SampleAtt_LimitToList", "SampleAtt_LimitToList")
            tableMapping.ColumnMappings.Add("SampleAtt_Method_ID", "SampleAtt_Method_ID")
            tableMapping.ColumnMappings.Add("SampleAtt_ID", "SampleAtt_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SampleAttribute] ([SampleAtt_GUID], [SampleAtt_Method_GUID], [SampleA" & _
                "tt_FieldName], [SampleAtt_Caption], [SampleAtt_Order], [SampleAtt_ReadOnly], [Sa" & _
                "mpleAtt_Unit_GUID], [SampleAtt_DataType_GUID], [SampleAtt_DecimalPlaces], [Sampl" & _
                "eAtt_Calculation], [SampleAtt_Value_Default], [SampleAtt_Value_Minimum], [Sample" & _
                "Att_Value_Length], [SampleAtt_DisplayLength], [SampleAtt_AllowNull], [SampleAtt_" & _
                "Visible], [SampleAtt_Description], [SampleAtt_DataLevel_GUID], [SampleAtt_LimitT" & _
                "oList], [SampleAtt_Method_ID], [SampleAtt_ID]) VALUES (@SampleAtt_GUID, @SampleA" & _
                "tt_Method_GUID, @SampleAtt_FieldName, @SampleAtt_Caption, @SampleAtt_Order, @Sam" & _
                "pleAtt_ReadOnly, @SampleAtt_Unit_GUID, @SampleAtt_DataType_GUID, @SampleAtt_Deci" & _
                "malPlaces, @SampleAtt_Calculation, @SampleAtt_Value_Default, @SampleAtt_Value_Mi" & _
                "nimum, @SampleAtt_Value_Length, @SampleAtt_DisplayLength, @SampleAtt_AllowNull, " & _
                "@SampleAtt_Visible, @SampleAtt_Description, @SampleAtt_DataLevel_GUID, @SampleAt" & _
                "t_LimitToList, @SampleAtt_Method_ID, @SampleAtt_ID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Method_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Method_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_FieldName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_FieldName", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Caption", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Caption", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Order", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Order", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_ReadOnly", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_ReadOnly", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Unit_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Unit_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_DataType_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_DataType_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_DecimalPlaces", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_DecimalPlaces", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Calculation", Global.System.Data.SqlDbType.NText, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Calculation", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Value_Default", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Value_Default", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Value_Minimum", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Value_Minimum", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Value_Length", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Value_Length", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_DisplayLength", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_DisplayLength", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_AllowNull", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_AllowNull", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Visible", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Visible", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Description", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Description", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_DataLevel_GUID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_DataLevel_GUID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_LimitToList", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_LimitToList", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_Method_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_Method_ID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleAtt_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SampleAtt_ID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_ExportImportConnectionString
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        SampleAtt_GUID, SampleAtt_Method_GUID, SampleAtt_FieldName, SampleAt" & _
                "t_Caption, SampleAtt_Order, SampleAtt_ReadOnly, SampleAtt_Unit_GUID, " & vbCrLf & " " & _
                "                        SampleAtt_DataType_GUID, SampleAtt_DecimalPlaces, SampleAtt_Calcu" & _
                "lation, SampleAtt_Value_Default, SampleAtt_Value_Minimum, SampleAtt_Value_Length" & _
                ", " & vbCrLf & "                         SampleAtt_DisplayLength, SampleAtt_AllowNul" & _
                "l, SampleAtt_Visible, SampleAtt_Description, SampleAtt_DataLevel_GUID, SampleAtt_" & _
                "LimitToList, " & vbCrLf & "                         SampleAtt_Method_ID, SampleAtt_ID" & vbCrLf & "FRO" & _
                "M            SampleAttribute"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, True)> _
        Public Overridable Overloads Function Fill(ByVal dataTable As PELTALINExportImport.SampleAttributeDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], True)> _
        Public Overridable Overloads Function GetData() As PELTALINExportImport.SampleAttributeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.SampleAttributeDataTable = New PELTALINExportImport.SampleAttributeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataTable As PELTALINExportImport.SampleAttributeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            Return Me.Adapter.Update(dataSet, "SampleAttribute")
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, True)> _
        Public Overridable Overloads Function Insert(ByVal SampleAtt_GUID As System.Guid, ByVal SampleAtt_Method_GUID As System.Guid, ByVal SampleAtt_FieldName As String, ByVal SampleAtt_Caption As String, ByVal SampleAtt_Order As Global.System.Nullable(Of Double), ByVal SampleAtt_ReadOnly As Boolean, ByVal SampleAtt_Unit_GUID As System.Guid, ByVal SampleAtt_DataType_GUID As System.Guid, ByVal SampleAtt_DecimalPlaces As Global.System.Nullable(Of Integer), ByVal SampleAtt_Calculation As String, ByVal SampleAtt_Value_Default As String, ByVal SampleAtt_Value_Minimum As String, ByVal SampleAtt_Value_Length As Global.System.Nullable(Of Integer), ByVal SampleAtt_DisplayLength As Global.System.Nullable(Of Integer), ByVal SampleAtt_AllowNull As Boolean, ByVal SampleAtt_Visible As Boolean, ByVal SampleAtt_Description As String, ByVal SampleAtt_DataLevel_GUID As System.Guid, ByVal SampleAtt_LimitToList As Boolean, ByVal SampleAtt_Method_ID As Integer, ByVal SampleAtt_ID As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(SampleAtt_GUID, System.Guid)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(SampleAtt_Method_GUID, System.Guid)
            If (SampleAtt_FieldName Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(SampleAtt_FieldName, String)
            End If
            If (SampleAtt_Caption Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(SampleAtt_Caption, String)
            End If
            If (SampleAtt_Order.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(SampleAtt_Order.Value, Double)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(SampleAtt_ReadOnly, Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(SampleAtt_Unit_GUID, System.Guid)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(SampleAtt_DataType_GUID, System.Guid)
            If (SampleAtt_DecimalPlaces.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(SampleAtt_DecimalPlaces.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (SampleAtt_Calculation Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(SampleAtt_Calculation, String)
            End If
            If (SampleAtt_Value_Default Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(SampleAtt_Value_Default, String)
            End If
            If (SampleAtt_Value_Minimum Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(SampleAtt_Value_Minimum, String)
            End If
            If (SampleAtt_Value_Length.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(SampleAtt_Value_Length.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (SampleAtt_DisplayLength.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(SampleAtt_DisplayLength.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(SampleAtt_AllowNull, Boolean)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(SampleAtt_Visible, Boolean)
            If (SampleAtt_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(SampleAtt_Description, String)
            End If
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(SampleAtt_DataLevel_GUID, System.Guid)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(SampleAtt_LimitToList, Boolean)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(SampleAtt_Method_ID, Integer)
            If (SampleAtt_ID.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(SampleAtt_ID.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' HAND CODED NOT CODEGEN PART
        ''' </summary>
        ''' <returns>The adapter.</returns>
        ''' <remarks>Sometimes the adapter needs to be returned. This method
        ''' provides the ability to do so.</remarks>
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Adapter()
        End Function


        ''' <summary>
        ''' HAND CODED NOT CODEGEN PART
        ''' </summary>
        ''' <value>The transaction for the update commands.</value>
        Public Property Transaction() As SqlClient.SqlTransaction
            Get
                If Not IsNothing(Adapter.UpdateCommand) AndAlso Not IsNothing(Adapter.UpdateCommand.Transaction) Then
                    Return Adapter.UpdateCommand.Transaction
                ElseIf Not IsNothing(Adapter.InsertCommand) AndAlso Not IsNothing(Adapter.InsertCommand.Transaction) Then
                    Return Adapter.InsertCommand.Transaction
                ElseIf Not IsNothing(Adapter.DeleteCommand) AndAlso Not IsNothing(Adapter.DeleteCommand.Transaction) Then
                    Return Adapter.DeleteCommand.Transaction
                ElseIf Not IsNothing(Adapter.SelectCommand) AndAlso Not IsNothing(Adapter.SelectCommand.Transaction) Then
                    Return Adapter.SelectCommand.Transaction
                Else : Return Nothing
                End If
            End Get
            Set(ByVal value As SqlClient.SqlTransaction)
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
