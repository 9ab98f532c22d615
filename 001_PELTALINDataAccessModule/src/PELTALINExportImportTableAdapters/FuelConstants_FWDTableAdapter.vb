Namespace PELTALINExportImportTableAdapters
    
    ''' <summary>
    ''' Wraps one SqlDataAdapter for the FuelConstants_FWD table. The adapter, the connection and
    ''' the select command array are each built lazily on first access through their properties.
    ''' Fill and GetData read through the single select command. The Update overloads that take
    ''' tables, datasets or rows send pending row changes through the adapter's delete, insert and
    ''' update commands. Delete, Insert and the parameter-list Update overloads run those same
    ''' commands directly. Each of them opens the connection only when needed and restores its
    ''' earlier closed state afterwards.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class FuelConstants_FWDTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Holds the table mapping and the delete, insert and update commands once InitAdapter has
        ''' run. Its SelectCommand stays Nothing until Fill or GetData assigns it, which matters to
        ''' the Transaction getter.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        ''' <summary>
        ''' Holds the one connection that every command receives when it is built. It is created
        ''' from application settings on first read of Connection, or replaced through the
        ''' Connection setter.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        ''' <summary>
        ''' One-element array whose index 0 is the plain select of all ten columns. Fill and GetData
        ''' both use that entry, and the Connection and Transaction setters walk the whole array.
        ''' </summary>
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        ''' <summary>
        ''' When True, Fill empties the target table before loading, so the table mirrors the query
        ''' result instead of accumulating rows.
        ''' </summary>
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' Defaults to clearing, so a repeated Fill on the same table replaces its rows instead
            ' of adding a second copy of each one.
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' First access builds the adapter. InitAdapter itself reads Connection, so this
                ' can also create the connection as a side effect.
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
                ' Builds the settings-based connection only when no connection has been assigned
                ' yet. A connection assigned through the setter is therefore never overwritten by
                ' this path.
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                ' The field is stored before Adapter or CommandCollection is touched. If either of
                ' those is still unbuilt, its Init method reads Me.Connection and so picks up this
                ' new value rather than creating a settings-based connection.
                Me._connection = value
                ' Each command is repointed only if it exists. After the Adapter access above, all
                ' three commands have been built by InitAdapter.
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                ' The select command is reached through CommandCollection rather than
                ' Adapter.SelectCommand. Fill and GetData reassign SelectCommand from this array
                ' on every call, so the new connection reaches reads as well.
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
                ' Lazy creation. Its Init method reads Me.Connection, so the command always gets
                ' whichever connection is current at the moment of first use.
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
            ' The mapping ties the default result name "Table" to the typed table
            ' FuelConstants_FWD, with each column mapped to the same name. This lets Fill and
            ' Update locate the typed table without the caller naming it.
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "FuelConstants_FWD"
            tableMapping.ColumnMappings.Add("FWDFuConSt", "FWDFuConSt")
            tableMapping.ColumnMappings.Add("QMD1", "QMD1")
            tableMapping.ColumnMappings.Add("QMD10", "QMD10")
            tableMapping.ColumnMappings.Add("QMD100", "QMD100")
            tableMapping.ColumnMappings.Add("NHC1", "NHC1")
            tableMapping.ColumnMappings.Add("NHC10", "NHC10")
            tableMapping.ColumnMappings.Add("NHC100", "NHC100")
            tableMapping.ColumnMappings.Add("SG1", "SG1")
            tableMapping.ColumnMappings.Add("SG10", "SG10")
            tableMapping.ColumnMappings.Add("SG100", "SG100")
            Me._adapter.TableMappings.Add(tableMapping)
            ' The delete uses every column as a match condition, not only FWDFuConSt. A row is
            ' deleted only if all ten stored values still equal the values originally read. If any
            ' value was changed in the database since then, zero rows are affected, and the
            ' adapter's Update reports that as a concurrency violation.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [FuelConstants_FWD] WHERE (([FWDFuConSt] = @Original_FWDFuConSt) AND ("& _ 
                "[QMD1] = @Original_QMD1) AND ([QMD10] = @Original_QMD10) AND ([QMD100] = @Origin"& _ 
                "al_QMD100) AND ([NHC1] = @Original_NHC1) AND ([NHC10] = @Original_NHC10) AND ([NH"& _ 
                "C100] = @Original_NHC100) AND ([SG1] = @Original_SG1) AND ([SG10] = @Original_SG1"& _ 
                "0) AND ([SG100] = @Original_SG100))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            ' The parameter order fixes the indexes 0 to 9 that Delete writes to, so the two lists
            ' must be kept in step. DataRowVersion.Original makes the adapter's Update take each
            ' value from the row as it was first loaded, not from any later edit.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FWDFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FWDFuConSt", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' The insert lists all ten columns explicitly and has no trailing select, so the
            ' DataRow is not refreshed from the database after insertion.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [FuelConstants_FWD] ([FWDFuConSt], [QMD1], [QMD10], [QMD100], [NHC1],"& _ 
                " [NHC10], [NHC100], [SG1], [SG10], [SG100]) VALUES (@FWDFuConSt, @QMD1, @QMD10, "& _ 
                "@QMD100, @NHC1, @NHC10, @NHC100, @SG1, @SG10, @SG100);"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            ' These are current-version parameters, indexes 0 to 9, in the same column order that
            ' Insert uses. During the adapter's Update, each value comes from the row's present
            ' contents.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FWDFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FWDFuConSt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The update sets all ten columns from current values, guarded by the same
            ' all-original-values match as the delete. It then selects the row again by its new
            ' FWDFuConSt, so the statement returns the row as it is stored after the change.
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [FuelConstants_FWD] SET [FWDFuConSt] = @FWDFuConSt, [QMD1] = @QMD1, [QMD10"& _ 
                "] = @QMD10, [QMD100] = @QMD100, [NHC1] = @NHC1, [NHC10] = @NHC10, [NHC100] = @NH"& _ 
                "C100, [SG1] = @SG1, [SG10] = @SG10, [SG100] = @SG100 WHERE (([FWDFuConSt] = @Orig"& _ 
                "inal_FWDFuConSt) AND ([QMD1] = @Original_QMD1) AND ([QMD10] = @Original_QMD10) A"& _ 
                "ND ([QMD100] = @Original_QMD100) AND ([NHC1] = @Original_NHC1) AND ([NHC10] = @Or"& _ 
                "iginal_NHC10) AND ([NHC100] = @Original_NHC100) AND ([SG1] = @Original_SG1) AND "& _ 
                "([SG10] = @Original_SG10) AND ([SG100] = @Original_SG100));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SEL"& _ 
                "ECT FWDFuConSt, QMD1, QMD10, QMD100, NHC1, NHC10, NHC100, SG1, SG10, SG100 FROM "& _ 
                "FuelConstants_FWD WHERE (FWDFuConSt = @FWDFuConSt)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            ' Indexes 0 to 9 hold the new values, in the same order as the SET list. The
            ' parameter-list Update writes to these exact positions.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FWDFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FWDFuConSt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QMD100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NHC100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG10", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SG100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG100", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' Indexes 10 to 19 hold the original values used in the WHERE match. They follow the
            ' same column order as the new values, offset by ten.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FWDFuConSt", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FWDFuConSt", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QMD100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QMD100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NHC100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NHC100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG1", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG10", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG10", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SG100", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SG100", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            ' The connection is only configured here, not opened. Each operation opens it when
            ' needed: the adapter does so inside Fill and Update, and the explicit open/close
            ' blocks do so in Delete, Insert and Update.
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            Me._connection.ConnectionString = My.MySettings.Default.PELTALIN_DALRADEXConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            ' In Visual Basic the bound 0 gives an array of length one, matching the single query
            ' held in this adapter.
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(0).Connection = Me.Connection
            ' The query selects all ten columns of every row, with no filter and no ordering, so
            ' the order of the returned rows is not fixed. The carriage returns, line feeds and
            ' tabs only lay out the SQL text.
            Me._commandCollection(0).CommandText = "SELECT  "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[FWDFuConSt],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[QMD1],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[QMD10],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[QMD100],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[NHC1],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[NHC10],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[NHC100],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[SG1],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[SG10],"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"[SG100]"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(9)&"FuelConstants_FWD"
            ' Plain text command, not a stored procedure name.
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As PELTALINExportImport.FuelConstants_FWDDataTable) As Integer
            ' The select command is reassigned on every call. A Connection or Transaction change
            ' made since the last read therefore still applies, because those setters update the
            ' CommandCollection entry.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            ' With ClearBeforeFill False, loaded rows are added to whatever the table already
            ' holds.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' This is the adapter's count of rows added or refreshed. An empty database table
            ' returns 0 and leaves the DataTable empty.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As PELTALINExportImport.FuelConstants_FWDDataTable
            ' Unlike Fill, GetData always starts from a fresh table, so ClearBeforeFill has no
            ' effect here. The row count returned by the adapter is discarded.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As PELTALINExportImport.FuelConstants_FWDDataTable = New PELTALINExportImport.FuelConstants_FWDDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As PELTALINExportImport.FuelConstants_FWDDataTable) As Integer
            ' The adapter inspects each row's RowState and runs the insert, update or delete
            ' command for it. It returns the total number of rows affected. An update or delete
            ' that matches no row fails as a concurrency violation.
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As PELTALINExportImport) As Integer
            ' The table name tells the adapter which table of the dataset to send, so rows held in
            ' other tables of the same dataset are not written.
            Return Me.Adapter.Update(dataSet, "FuelConstants_FWD")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            ' Wraps the single row in a one-element array, so the same array-based adapter path
            ' handles it.
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            ' Only the given rows are sent, in array order. Rows whose RowState is Unchanged cause
            ' no command to run.
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_FWDFuConSt As String, ByVal Original_QMD1 As Double, ByVal Original_QMD10 As Double, ByVal Original_QMD100 As Double, ByVal Original_NHC1 As Double, ByVal Original_NHC10 As Double, ByVal Original_NHC100 As Double, ByVal Original_SG1 As Double, ByVal Original_SG10 As Double, ByVal Original_SG100 As Double) As Integer
            ' Only the string key can be Nothing and is rejected. The Double arguments are value
            ' types, so a Nothing passed for them arrives as 0.
            If (Original_FWDFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_FWDFuConSt")
            Else
                ' Index 0 to 9 writes must follow the parameter order set in InitAdapter. These
                ' direct values stand in for the original-version values the adapter would
                ' otherwise take from a DataRow.
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_FWDFuConSt,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_QMD1,Double)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_QMD10,Double)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_QMD100,Double)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_NHC1,Double)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_NHC10,Double)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_NHC100,Double)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_SG1,Double)
            Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_SG10,Double)
            Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_SG100,Double)
            ' The earlier state is remembered so that only a connection this method opened gets
            ' closed again. A connection the caller already had open, for example inside a
            ' transaction, stays open.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' State is a flag value, so the Open bit is tested with And rather than by equality.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                ' Returns the number of rows deleted. That is 0 when no row matches all ten
                ' original values, either because the row is gone or because one of its values
                ' differs.
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' The connection is closed only if it was Closed on entry. This runs in Finally,
                ' so it also happens when the command throws.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal FWDFuConSt As String, ByVal QMD1 As Double, ByVal QMD10 As Double, ByVal QMD100 As Double, ByVal NHC1 As Double, ByVal NHC10 As Double, ByVal NHC100 As Double, ByVal SG1 As Double, ByVal SG10 As Double, ByVal SG100 As Double) As Integer
            ' The key must not be Nothing. The nine Double values cannot be, and any Double is
            ' passed through unchanged.
            If (FWDFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("FWDFuConSt")
            Else
                ' Index positions 0 to 9 match the insert command's parameter order from
                ' InitAdapter.
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(FWDFuConSt,String)
            End If
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(QMD1,Double)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(QMD10,Double)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(QMD100,Double)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(NHC1,Double)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(NHC10,Double)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(NHC100,Double)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(SG1,Double)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(SG10,Double)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(SG100,Double)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                ' Returns the number of rows inserted, which is 1 when the statement succeeds.
                ' Database errors surface as exceptions, after the Finally block below has
                ' restored the connection state.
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
        Public Overloads Overridable Function Update(ByVal FWDFuConSt As String, ByVal QMD1 As Double, ByVal QMD10 As Double, ByVal QMD100 As Double, ByVal NHC1 As Double, ByVal NHC10 As Double, ByVal NHC100 As Double, ByVal SG1 As Double, ByVal SG10 As Double, ByVal SG100 As Double, ByVal Original_FWDFuConSt As String, ByVal Original_QMD1 As Double, ByVal Original_QMD10 As Double, ByVal Original_QMD100 As Double, ByVal Original_NHC1 As Double, ByVal Original_NHC10 As Double, ByVal Original_NHC100 As Double, ByVal Original_SG1 As Double, ByVal Original_SG10 As Double, ByVal Original_SG100 As Double) As Integer
            ' Both keys are checked separately. A Nothing new key throws before any original value
            ' is written to its parameter.
            If (FWDFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("FWDFuConSt")
            Else
                ' Indexes 0 to 9 receive the new values for the SET clause.
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(FWDFuConSt,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(QMD1,Double)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(QMD10,Double)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(QMD100,Double)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(NHC1,Double)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(NHC10,Double)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(NHC100,Double)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(SG1,Double)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(SG10,Double)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(SG100,Double)
            ' The original key is required because the WHERE clause compares FWDFuConSt against
            ' it.
            If (Original_FWDFuConSt Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_FWDFuConSt")
            Else
                ' Indexes 10 to 19 receive the original values for the WHERE match.
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_FWDFuConSt,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_QMD1,Double)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_QMD10,Double)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_QMD100,Double)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_NHC1,Double)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_NHC10,Double)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_NHC100,Double)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_SG1,Double)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Original_SG10,Double)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_SG100,Double)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                ' The count comes from the UPDATE statement; the trailing SELECT only returns the
                ' stored row. A result of 0 means no row still holds all ten original values.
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
        Public Overloads Overridable Function Update(ByVal QMD1 As Double, ByVal QMD10 As Double, ByVal QMD100 As Double, ByVal NHC1 As Double, ByVal NHC10 As Double, ByVal NHC100 As Double, ByVal SG1 As Double, ByVal SG10 As Double, ByVal SG100 As Double, ByVal Original_FWDFuConSt As String, ByVal Original_QMD1 As Double, ByVal Original_QMD10 As Double, ByVal Original_QMD100 As Double, ByVal Original_NHC1 As Double, ByVal Original_NHC10 As Double, ByVal Original_NHC100 As Double, ByVal Original_SG1 As Double, ByVal Original_SG10 As Double, ByVal Original_SG100 As Double) As Integer
            ' This overload keeps the key unchanged by passing Original_FWDFuConSt as the new key
            ' as well. For example, with key "A" it sets FWDFuConSt = "A" on the row whose key is
            ' "A", provided the other nine original values also match.
            Return Me.Update(Original_FWDFuConSt, QMD1, QMD10, QMD100, NHC1, NHC10, NHC100, SG1, SG10, SG100, Original_FWDFuConSt, Original_QMD1, Original_QMD10, Original_QMD100, Original_NHC1, Original_NHC10, Original_NHC100, Original_SG1, Original_SG10, Original_SG100)
        End Function
        
        ''' <summary>
        ''' Exposes the adapter itself, built on first call if needed, so callers can reach its
        ''' commands and mappings directly.
        ''' </summary>
        Public Function GetAdapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Return Adapter
        End Function
        
        ''' <summary>
        ''' Reports the first transaction found, checking the update, insert, delete and select
        ''' commands in that order. It returns Nothing when none of them has a transaction.
        ''' </summary>
        Public Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                ' The update, insert and delete commands are not checked for Nothing, since
                ' reading Adapter runs InitAdapter and that always creates all three.
                If Not IsNothing(Adapter.UpdateCommand.Transaction) Then
                    Return Adapter.UpdateCommand.Transaction
                ElseIf Not IsNothing(Adapter.InsertCommand.Transaction) Then
                    Return Adapter.InsertCommand.Transaction
                ElseIf Not IsNothing(Adapter.DeleteCommand.Transaction) Then
                    Return Adapter.DeleteCommand.Transaction
                ElseIf Not IsNothing(Adapter.SelectCommand) AndAlso Not IsNothing(Adapter.SelectCommand.Transaction) Then
                    Return Adapter.SelectCommand.Transaction
                Else
                    Return Nothing
                End If
            End Get
            Set
                ' Each command gets the transaction together with that transaction's connection,
                ' because a SqlCommand can only run in a transaction on the same connection.
                ' Setting Nothing clears the transaction but leaves each command's connection as
                ' it was.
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
                ' The loop sets the transaction on CommandCollection entry 0, which is the object
                ' Fill and GetData assign as SelectCommand, so reads join the transaction as well.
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
