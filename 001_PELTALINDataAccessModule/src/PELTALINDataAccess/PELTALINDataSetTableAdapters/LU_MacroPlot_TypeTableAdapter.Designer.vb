Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.ComponentModel

Namespace PELTALINDataAccess.PELTALINDataSetTableAdapters
    
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.ComponentModel.ToolboxItem(true),  _
     System.ComponentModel.DataObjectAttribute(true),  _
     System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSD"& _ 
        "esigner, Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class LU_MacroPlot_TypeTableAdapter
        Inherits Component
        
        Private WithEvents _adapter As SqlDataAdapter
        
        Private _connection As SqlConnection
        
        Private _commandCollection() As SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        Public Sub SetTransaction(ByVal inTransaction As SqlTransaction)
            Try
                If (Me._connection.State <> ConnectionState.Open) Then
                    Throw New ArgumentException("Cannot use a transaction on a closed connection.")
                End If
                Me.Adapter.AcceptChangesDuringUpdate = False
                For Each command As SqlCommand In Me.CommandCollection
                    If (Not (command) Is Nothing) Then
                        command.Transaction = inTransaction
                    End If
                Next
                If (Not (Me._adapter.InsertCommand) Is Nothing) Then
                    Me._adapter.InsertCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.DeleteCommand) Is Nothing) Then
                    Me._adapter.DeleteCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.UpdateCommand) Is Nothing) Then
                    Me._adapter.UpdateCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.SelectCommand) Is Nothing) Then
                    Me._adapter.SelectCommand.Transaction = inTransaction
                End If
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Connection() As SqlConnection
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
                        CType(Me.CommandCollection(i),SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New SqlDataAdapter()
            Dim tableMapping As DataTableMapping = New DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "LU_MacroPlot_Type"
            tableMapping.ColumnMappings.Add("LU_MacroPlotType_GUID", "LU_MacroPlotType_GUID")
            tableMapping.ColumnMappings.Add("LU_MacroPlotType_Name", "LU_MacroPlotType_Name")
            tableMapping.ColumnMappings.Add("LU_MacroPlotType_Description", "LU_MacroPlotType_Description")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [LU_MacroPlot_Type] WHERE (([LU_MacroPlotType_GUID] = @Original_LU_Ma"& _ 
                "croPlotType_GUID) AND ([LU_MacroPlotType_Name] = @Original_LU_MacroPlotType_Nam"& _ 
                "e) AND ((@IsNull_LU_MacroPlotType_Description = 1 AND [LU_MacroPlotType_Descrip"& _ 
                "tion] IS NULL) OR ([LU_MacroPlotType_Description] = @Original_LU_MacroPlotType_D"& _ 
                "escription)))"
            Me._adapter.DeleteCommand.CommandType = System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_GUID", System.Data.SqlDbType.UniqueIdentifier, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_GUID", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_Name", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Name", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@IsNull_LU_MacroPlotType_Description", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_Description", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [LU_MacroPlot_Type] ([LU_MacroPlotType_GUID], [LU_MacroPlotType_Name]"& _ 
                ", [LU_MacroPlotType_Description]) VALUES (@LU_MacroPlotType_GUID, @LU_MacroPlotT"& _ 
                "ype_Name, @LU_MacroPlotType_Description);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT LU_MacroPlotType_GUID, LU_"& _ 
                "MacroPlotType_Name, LU_MacroPlotType_Description FROM LU_MacroPlot_Type WHERE (L"& _ 
                "U_MacroPlotType_GUID = @LU_MacroPlotType_GUID) ORDER BY LU_MacroPlotType_Name"
            Me._adapter.InsertCommand.CommandType = System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_GUID", System.Data.SqlDbType.UniqueIdentifier, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_GUID", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_Name", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Name", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_Description", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [LU_MacroPlot_Type] SET [LU_MacroPlotType_GUID] = @LU_MacroPlotType_GUID, "& _ 
                "[LU_MacroPlotType_Name] = @LU_MacroPlotType_Name, [LU_MacroPlotType_Description"& _ 
                "] = @LU_MacroPlotType_Description WHERE (([LU_MacroPlotType_GUID] = @Original_LU"& _ 
                "_MacroPlotType_GUID) AND ([LU_MacroPlotType_Name] = @Original_LU_MacroPlotType_N"& _ 
                "ame) AND ((@IsNull_LU_MacroPlotType_Description = 1 AND [LU_MacroPlotType_Descri"& _ 
                "ption] IS NULL) OR ([LU_MacroPlotType_Description] = @Original_LU_MacroPlotType_D"& _ 
                "escription)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT LU_MacroPlotType_GUID, LU_MacroPlotType_Name, LU_Macro"& _ 
                "PlotType_Description FROM LU_MacroPlot_Type WHERE (LU_MacroPlotType_GUID = @LU_M"& _ 
                "acroPlotType_GUID) ORDER BY LU_MacroPlotType_Name"
            Me._adapter.UpdateCommand.CommandType = System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_GUID", System.Data.SqlDbType.UniqueIdentifier, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_GUID", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_Name", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Name", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@LU_MacroPlotType_Description", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_GUID", System.Data.SqlDbType.UniqueIdentifier, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_GUID", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_Name", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Name", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@IsNull_LU_MacroPlotType_Description", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_LU_MacroPlotType_Description", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LU_MacroPlotType_Description", System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New SqlConnection()
            Me._connection.ConnectionString = "Data Source=dbserver.example\SQLSERVER2016;Initial Catalog=FFIMT_Test1;Integrated Secu"& _ 
                "rity=True"
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New SqlCommand(0) {}
            Me._commandCollection(0) = New SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     LU_MacroPlotType_GUID, LU_MacroPlotType_Name, LU_MacroPlotType_Descrip"& _ 
                "tion"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         LU_MacroPlot_Type"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY LU_Macro"& _ 
                "PlotType_Name"
            Me._commandCollection(0).CommandType = System.Data.CommandType.Text
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINDataSet.LU_MacroPlot_TypeDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As PELTALINDataSet.LU_MacroPlot_TypeDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINDataSet.LU_MacroPlot_TypeDataTable = New PELTALINDataSet.LU_MacroPlot_TypeDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINDataSet.LU_MacroPlot_TypeDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "LU_MacroPlot_Type")
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As DataRow) As Integer
            Return Me.Adapter.Update(New DataRow() {dataRow})
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_LU_MacroPlotType_GUID As System.Guid, ByVal Original_LU_MacroPlotType_Name As String, ByVal Original_LU_MacroPlotType_Description As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_LU_MacroPlotType_GUID,System.Guid)
            If (Original_LU_MacroPlotType_Name Is Nothing) Then
                Throw New ArgumentNullException("Original_LU_MacroPlotType_Name")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_LU_MacroPlotType_Name,String)
            End If
            If (Original_LU_MacroPlotType_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_LU_MacroPlotType_Description,String)
            End If
            Dim previousConnectionState As ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And ConnectionState.Open)  _
                        <> ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal LU_MacroPlotType_GUID As System.Guid, ByVal LU_MacroPlotType_Name As String, ByVal LU_MacroPlotType_Description As String) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(LU_MacroPlotType_GUID,System.Guid)
            If (LU_MacroPlotType_Name Is Nothing) Then
                Throw New ArgumentNullException("LU_MacroPlotType_Name")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(LU_MacroPlotType_Name,String)
            End If
            If (LU_MacroPlotType_Description Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(LU_MacroPlotType_Description,String)
            End If
            Dim previousConnectionState As ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And ConnectionState.Open)  _
                        <> ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal LU_MacroPlotType_GUID As System.Guid, ByVal LU_MacroPlotType_Name As String, ByVal LU_MacroPlotType_Description As String, ByVal Original_LU_MacroPlotType_GUID As System.Guid, ByVal Original_LU_MacroPlotType_Name As String, ByVal Original_LU_MacroPlotType_Description As String) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(LU_MacroPlotType_GUID,System.Guid)
            If (LU_MacroPlotType_Name Is Nothing) Then
                Throw New ArgumentNullException("LU_MacroPlotType_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(LU_MacroPlotType_Name,String)
            End If
            If (LU_MacroPlotType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LU_MacroPlotType_Description,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Original_LU_MacroPlotType_GUID,System.Guid)
            If (Original_LU_MacroPlotType_Name Is Nothing) Then
                Throw New ArgumentNullException("Original_LU_MacroPlotType_Name")
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(Original_LU_MacroPlotType_Name,String)
            End If
            If (Original_LU_MacroPlotType_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(6).Value = System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_LU_MacroPlotType_Description,String)
            End If
            Dim previousConnectionState As ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And ConnectionState.Open)  _
                        <> ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         System.ComponentModel.DataObjectMethodAttribute(System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal LU_MacroPlotType_Name As String, ByVal LU_MacroPlotType_Description As String, ByVal Original_LU_MacroPlotType_GUID As System.Guid, ByVal Original_LU_MacroPlotType_Name As String, ByVal Original_LU_MacroPlotType_Description As String) As Integer
            Return Me.Update(Original_LU_MacroPlotType_GUID, LU_MacroPlotType_Name, LU_MacroPlotType_Description, Original_LU_MacroPlotType_GUID, Original_LU_MacroPlotType_Name, Original_LU_MacroPlotType_Description)
        End Function
    End Class
    
End Namespace
