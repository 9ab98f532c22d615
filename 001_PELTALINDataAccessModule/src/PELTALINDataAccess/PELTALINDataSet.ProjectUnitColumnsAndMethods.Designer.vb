Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ProjectUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DateInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_DateIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DateOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_DateOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_GridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Grid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreateCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreateCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Area
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AreaUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_AreaUnits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ObjectiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Objective
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Original_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreatedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ModifiedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_ModifiedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ModifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_ModifiedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProjectUnitRow
            Get
                Return CType(Me.Rows(index),ProjectUnitRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddProjectUnitRow(ByVal row As ProjectUnitRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddProjectUnitRow( _
                    ByVal ProjectUnit_GUID As System.Guid,  _
                    ByVal parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK As RegistrationUnitRow,  _
                    ByVal ProjectUnit_Name As String,  _
                    ByVal ProjectUnit_Agency As String,  _
                    ByVal ProjectUnit_DateIn As Date,  _
                    ByVal ProjectUnit_DateOut As Date,  _
                    ByVal ProjectUnit_Grid As String,  _
                    ByVal ProjectUnit_Description As String,  _
                    ByVal ProjectUnit_CreateCode As String,  _
                    ByVal ProjectUnit_Comment As String,  _
                    ByVal ProjectUnit_UV1 As String,  _
                    ByVal ProjectUnit_UV2 As String,  _
                    ByVal ProjectUnit_UV3 As String,  _
                    ByVal ProjectUnit_Area As Double,  _
                    ByVal ProjectUnit_AreaUnits As String,  _
                    ByVal ProjectUnit_Objective As String,  _
                    ByVal ProjectUnit_Original_GUID As System.Guid,  _
                    ByVal ProjectUnit_CreatedBy As String,  _
                    ByVal ProjectUnit_CreatedDate As Date,  _
                    ByVal ProjectUnit_ModifiedBy As String,  _
                    ByVal ProjectUnit_ModifiedDate As Date) As ProjectUnitRow
            Dim rowProjectUnitRow As ProjectUnitRow = CType(Me.NewRow,ProjectUnitRow)
            Dim columnValuesArray() As Object = New Object() {ProjectUnit_GUID, Nothing, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_Objective, ProjectUnit_Original_GUID, ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate}
            If (Not (parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK) Is Nothing) Then
                columnValuesArray(1) = parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK(0)
            End If
            rowProjectUnitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProjectUnitRow)
            Return rowProjectUnitRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByProjectUnit_GUID(ByVal ProjectUnit_GUID As System.Guid) As ProjectUnitRow
            Return CType(Me.Rows.Find(New Object() {ProjectUnit_GUID}),ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProjectUnitDataTable = CType(MyBase.Clone,ProjectUnitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProjectUnitDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnProjectUnit_GUID = MyBase.Columns("ProjectUnit_GUID")
            Me.columnProjectUnit_RegistrationUnitGUID = MyBase.Columns("ProjectUnit_RegistrationUnitGUID")
            Me.columnProjectUnit_Name = MyBase.Columns("ProjectUnit_Name")
            Me.columnProjectUnit_Agency = MyBase.Columns("ProjectUnit_Agency")
            Me.columnProjectUnit_DateIn = MyBase.Columns("ProjectUnit_DateIn")
            Me.columnProjectUnit_DateOut = MyBase.Columns("ProjectUnit_DateOut")
            Me.columnProjectUnit_Grid = MyBase.Columns("ProjectUnit_Grid")
            Me.columnProjectUnit_Description = MyBase.Columns("ProjectUnit_Description")
            Me.columnProjectUnit_CreateCode = MyBase.Columns("ProjectUnit_CreateCode")
            Me.columnProjectUnit_Comment = MyBase.Columns("ProjectUnit_Comment")
            Me.columnProjectUnit_UV1 = MyBase.Columns("ProjectUnit_UV1")
            Me.columnProjectUnit_UV2 = MyBase.Columns("ProjectUnit_UV2")
            Me.columnProjectUnit_UV3 = MyBase.Columns("ProjectUnit_UV3")
            Me.columnProjectUnit_Area = MyBase.Columns("ProjectUnit_Area")
            Me.columnProjectUnit_AreaUnits = MyBase.Columns("ProjectUnit_AreaUnits")
            Me.columnProjectUnit_Objective = MyBase.Columns("ProjectUnit_Objective")
            Me.columnProjectUnit_Original_GUID = MyBase.Columns("ProjectUnit_Original_GUID")
            Me.columnProjectUnit_CreatedBy = MyBase.Columns("ProjectUnit_CreatedBy")
            Me.columnProjectUnit_CreatedDate = MyBase.Columns("ProjectUnit_CreatedDate")
            Me.columnProjectUnit_ModifiedBy = MyBase.Columns("ProjectUnit_ModifiedBy")
            Me.columnProjectUnit_ModifiedDate = MyBase.Columns("ProjectUnit_ModifiedDate")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnProjectUnit_GUID = New Global.System.Data.DataColumn("ProjectUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_GUID)
            Me.columnProjectUnit_RegistrationUnitGUID = New Global.System.Data.DataColumn("ProjectUnit_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_RegistrationUnitGUID)
            Me.columnProjectUnit_Name = New Global.System.Data.DataColumn("ProjectUnit_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Name)
            Me.columnProjectUnit_Agency = New Global.System.Data.DataColumn("ProjectUnit_Agency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Agency)
            Me.columnProjectUnit_DateIn = New Global.System.Data.DataColumn("ProjectUnit_DateIn", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_DateIn)
            Me.columnProjectUnit_DateOut = New Global.System.Data.DataColumn("ProjectUnit_DateOut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_DateOut)
            Me.columnProjectUnit_Grid = New Global.System.Data.DataColumn("ProjectUnit_Grid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Grid)
            Me.columnProjectUnit_Description = New Global.System.Data.DataColumn("ProjectUnit_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Description)
            Me.columnProjectUnit_CreateCode = New Global.System.Data.DataColumn("ProjectUnit_CreateCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreateCode)
            Me.columnProjectUnit_Comment = New Global.System.Data.DataColumn("ProjectUnit_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Comment)
            Me.columnProjectUnit_UV1 = New Global.System.Data.DataColumn("ProjectUnit_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV1)
            Me.columnProjectUnit_UV2 = New Global.System.Data.DataColumn("ProjectUnit_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV2)
            Me.columnProjectUnit_UV3 = New Global.System.Data.DataColumn("ProjectUnit_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV3)
            Me.columnProjectUnit_Area = New Global.System.Data.DataColumn("ProjectUnit_Area", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Area)
            Me.columnProjectUnit_AreaUnits = New Global.System.Data.DataColumn("ProjectUnit_AreaUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_AreaUnits)
            Me.columnProjectUnit_Objective = New Global.System.Data.DataColumn("ProjectUnit_Objective", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Objective)
            Me.columnProjectUnit_Original_GUID = New Global.System.Data.DataColumn("ProjectUnit_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Original_GUID)
            Me.columnProjectUnit_CreatedBy = New Global.System.Data.DataColumn("ProjectUnit_CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreatedBy)
            Me.columnProjectUnit_CreatedDate = New Global.System.Data.DataColumn("ProjectUnit_CreatedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreatedDate)
            Me.columnProjectUnit_ModifiedBy = New Global.System.Data.DataColumn("ProjectUnit_ModifiedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_ModifiedBy)
            Me.columnProjectUnit_ModifiedDate = New Global.System.Data.DataColumn("ProjectUnit_ModifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_ModifiedDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnProjectUnit_GUID}, true))
            Me.columnProjectUnit_GUID.AllowDBNull = false
            Me.columnProjectUnit_GUID.Unique = true
            Me.columnProjectUnit_RegistrationUnitGUID.AllowDBNull = false
            Me.columnProjectUnit_Name.AllowDBNull = false
            Me.columnProjectUnit_Name.MaxLength = 50
            Me.columnProjectUnit_Agency.MaxLength = 50
            Me.columnProjectUnit_Grid.MaxLength = 255
            Me.columnProjectUnit_Description.MaxLength = 32767
            Me.columnProjectUnit_CreateCode.MaxLength = 32767
            Me.columnProjectUnit_Comment.MaxLength = 32767
            Me.columnProjectUnit_UV1.MaxLength = 255
            Me.columnProjectUnit_UV2.MaxLength = 255
            Me.columnProjectUnit_UV3.MaxLength = 255
            Me.columnProjectUnit_AreaUnits.MaxLength = 50
            Me.columnProjectUnit_Objective.MaxLength = 32767
            Me.columnProjectUnit_CreatedBy.MaxLength = 512
            Me.columnProjectUnit_ModifiedBy.MaxLength = 512
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewProjectUnitRow() As ProjectUnitRow
            Return CType(Me.NewRow,ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ProjectUnitRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ProjectUnitRowChangedEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowChanged(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ProjectUnitRowChangingEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowChanging(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ProjectUnitRowDeletedEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowDeleted(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ProjectUnitRowDeletingEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowDeleting(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveProjectUnitRow(ByVal row As ProjectUnitRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
End Namespace
