Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("LU_Contact")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ContactDataTable(ds.Tables("LU_Contact")))
            End If
            If (Not (ds.Tables("Schema_Version")) Is Nothing) Then
                MyBase.Tables.Add(New Schema_VersionDataTable(ds.Tables("Schema_Version")))
            End If
            If (Not (ds.Tables("LU_DataLevel")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataLevelDataTable(ds.Tables("LU_DataLevel")))
            End If
            If (Not (ds.Tables("LU_DataType")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataTypeDataTable(ds.Tables("LU_DataType")))
            End If
            If (Not (ds.Tables("LU_Shape")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ShapeDataTable(ds.Tables("LU_Shape")))
            End If
            If (Not (ds.Tables("LU_Unit")) Is Nothing) Then
                MyBase.Tables.Add(New LU_UnitDataTable(ds.Tables("LU_Unit")))
            End If
            If (Not (ds.Tables("Method")) Is Nothing) Then
                MyBase.Tables.Add(New MethodDataTable(ds.Tables("Method")))
            End If
            If (Not (ds.Tables("MethodAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeDataTable(ds.Tables("MethodAttribute")))
            End If
            If (Not (ds.Tables("MethodAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeCodeDataTable(ds.Tables("MethodAttributeCode")))
            End If
            If (Not (ds.Tables("MethodVersion")) Is Nothing) Then
                MyBase.Tables.Add(New MethodVersionDataTable(ds.Tables("MethodVersion")))
            End If
            If (Not (ds.Tables("MM_Method_Reference")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Method_ReferenceDataTable(ds.Tables("MM_Method_Reference")))
            End If
            If (Not (ds.Tables("MM_Organization_Method")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Organization_MethodDataTable(ds.Tables("MM_Organization_Method")))
            End If
            If (Not (ds.Tables("MM_Project_Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Project_ProtocolDataTable(ds.Tables("MM_Project_Protocol")))
            End If
            If (Not (ds.Tables("MM_Protocol_Method")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Protocol_MethodDataTable(ds.Tables("MM_Protocol_Method")))
            End If
            If (Not (ds.Tables("Organization")) Is Nothing) Then
                MyBase.Tables.Add(New OrganizationDataTable(ds.Tables("Organization")))
            End If
            If (Not (ds.Tables("OrganizationGroup")) Is Nothing) Then
                MyBase.Tables.Add(New OrganizationGroupDataTable(ds.Tables("OrganizationGroup")))
            End If
            If (Not (ds.Tables("Program")) Is Nothing) Then
                MyBase.Tables.Add(New ProgramDataTable(ds.Tables("Program")))
            End If
            If (Not (ds.Tables("Project")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectDataTable(ds.Tables("Project")))
            End If
            If (Not (ds.Tables("Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New ProtocolDataTable(ds.Tables("Protocol")))
            End If
            If (Not (ds.Tables("ProtocolVersion")) Is Nothing) Then
                MyBase.Tables.Add(New ProtocolVersionDataTable(ds.Tables("ProtocolVersion")))
            End If
            If (Not (ds.Tables("Reference_Book")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_BookDataTable(ds.Tables("Reference_Book")))
            End If
            If (Not (ds.Tables("Reference_Journal")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_JournalDataTable(ds.Tables("Reference_Journal")))
            End If
            If (Not (ds.Tables("Reference_WebSite")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_WebSiteDataTable(ds.Tables("Reference_WebSite")))
            End If
            If (Not (ds.Tables("SampleAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeDataTable(ds.Tables("SampleAttribute")))
            End If
            If (Not (ds.Tables("SampleAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeCodeDataTable(ds.Tables("SampleAttributeCode")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableLU_Contact = CType(MyBase.Tables("LU_Contact"),LU_ContactDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Contact) Is Nothing) Then
                Me.tableLU_Contact.InitVars
            End If
        End If
        Me.tableSchema_Version = CType(MyBase.Tables("Schema_Version"),Schema_VersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSchema_Version) Is Nothing) Then
                Me.tableSchema_Version.InitVars
            End If
        End If
        Me.tableLU_DataLevel = CType(MyBase.Tables("LU_DataLevel"),LU_DataLevelDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_DataLevel) Is Nothing) Then
                Me.tableLU_DataLevel.InitVars
            End If
        End If
        Me.tableLU_DataType = CType(MyBase.Tables("LU_DataType"),LU_DataTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_DataType) Is Nothing) Then
                Me.tableLU_DataType.InitVars
            End If
        End If
        Me.tableLU_Shape = CType(MyBase.Tables("LU_Shape"),LU_ShapeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Shape) Is Nothing) Then
                Me.tableLU_Shape.InitVars
            End If
        End If
        Me.tableLU_Unit = CType(MyBase.Tables("LU_Unit"),LU_UnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Unit) Is Nothing) Then
                Me.tableLU_Unit.InitVars
            End If
        End If
        Me.tableMethod = CType(MyBase.Tables("Method"),MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethod) Is Nothing) Then
                Me.tableMethod.InitVars
            End If
        End If
        Me.tableMethodAttribute = CType(MyBase.Tables("MethodAttribute"),MethodAttributeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodAttribute) Is Nothing) Then
                Me.tableMethodAttribute.InitVars
            End If
        End If
        Me.tableMethodAttributeCode = CType(MyBase.Tables("MethodAttributeCode"),MethodAttributeCodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodAttributeCode) Is Nothing) Then
                Me.tableMethodAttributeCode.InitVars
            End If
        End If
        Me.tableMethodVersion = CType(MyBase.Tables("MethodVersion"),MethodVersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodVersion) Is Nothing) Then
                Me.tableMethodVersion.InitVars
            End If
        End If
        Me.tableMM_Method_Reference = CType(MyBase.Tables("MM_Method_Reference"),MM_Method_ReferenceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Method_Reference) Is Nothing) Then
                Me.tableMM_Method_Reference.InitVars
            End If
        End If
        Me.tableMM_Organization_Method = CType(MyBase.Tables("MM_Organization_Method"),MM_Organization_MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Organization_Method) Is Nothing) Then
                Me.tableMM_Organization_Method.InitVars
            End If
        End If
        Me.tableMM_Project_Protocol = CType(MyBase.Tables("MM_Project_Protocol"),MM_Project_ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Project_Protocol) Is Nothing) Then
                Me.tableMM_Project_Protocol.InitVars
            End If
        End If
        Me.tableMM_Protocol_Method = CType(MyBase.Tables("MM_Protocol_Method"),MM_Protocol_MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Protocol_Method) Is Nothing) Then
                Me.tableMM_Protocol_Method.InitVars
            End If
        End If
        Me.tableOrganization = CType(MyBase.Tables("Organization"),OrganizationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrganization) Is Nothing) Then
                Me.tableOrganization.InitVars
            End If
        End If
        Me.tableOrganizationGroup = CType(MyBase.Tables("OrganizationGroup"),OrganizationGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrganizationGroup) Is Nothing) Then
                Me.tableOrganizationGroup.InitVars
            End If
        End If
        Me.tableProgram = CType(MyBase.Tables("Program"),ProgramDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProgram) Is Nothing) Then
                Me.tableProgram.InitVars
            End If
        End If
        Me.tableProject = CType(MyBase.Tables("Project"),ProjectDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProject) Is Nothing) Then
                Me.tableProject.InitVars
            End If
        End If
        Me.tableProtocol = CType(MyBase.Tables("Protocol"),ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProtocol) Is Nothing) Then
                Me.tableProtocol.InitVars
            End If
        End If
        Me.tableProtocolVersion = CType(MyBase.Tables("ProtocolVersion"),ProtocolVersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProtocolVersion) Is Nothing) Then
                Me.tableProtocolVersion.InitVars
            End If
        End If
        Me.tableReference_Book = CType(MyBase.Tables("Reference_Book"),Reference_BookDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_Book) Is Nothing) Then
                Me.tableReference_Book.InitVars
            End If
        End If
        Me.tableReference_Journal = CType(MyBase.Tables("Reference_Journal"),Reference_JournalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_Journal) Is Nothing) Then
                Me.tableReference_Journal.InitVars
            End If
        End If
        Me.tableReference_WebSite = CType(MyBase.Tables("Reference_WebSite"),Reference_WebSiteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_WebSite) Is Nothing) Then
                Me.tableReference_WebSite.InitVars
            End If
        End If
        Me.tableSampleAttribute = CType(MyBase.Tables("SampleAttribute"),SampleAttributeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleAttribute) Is Nothing) Then
                Me.tableSampleAttribute.InitVars
            End If
        End If
        Me.tableSampleAttributeCode = CType(MyBase.Tables("SampleAttributeCode"),SampleAttributeCodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleAttributeCode) Is Nothing) Then
                Me.tableSampleAttributeCode.InitVars
            End If
        End If
        Me.relationLU_Shape_Method_FK1 = Me.Relations("LU_Shape_Method_FK1")
        Me.relationMethod_MethodVersion_FK1 = Me.Relations("Method_MethodVersion_FK1")
        Me.relationMethod_MM_Method_Reference_FK1 = Me.Relations("Method_MM_Method_Reference_FK1")
        Me.relationMethod_MM_Organization_Method_FK1 = Me.Relations("Method_MM_Organization_Method_FK1")
        Me.relationOrganization_MM_Organization_Method_FK1 = Me.Relations("Organization_MM_Organization_Method_FK1")
        Me.relationProject_MM_Project_Protocol_FK1 = Me.Relations("Project_MM_Project_Protocol_FK1")
        Me.relationProtocol_MM_Project_Protocol_FK1 = Me.Relations("Protocol_MM_Project_Protocol_FK1")
        Me.relationMethod_MM_Protocol_Method_FK1 = Me.Relations("Method_MM_Protocol_Method_FK1")
        Me.relationProtocol_MM_Protocol_Method_FK1 = Me.Relations("Protocol_MM_Protocol_Method_FK1")
        Me.relationOrganizationGroup_Organization_FK1 = Me.Relations("OrganizationGroup_Organization_FK1")
        Me.relationLU_Contact_Program_FK1 = Me.Relations("LU_Contact_Program_FK1")
        Me.relationLU_Contact_Project_FK1 = Me.Relations("LU_Contact_Project_FK1")
        Me.relationProgram_Project_FK1 = Me.Relations("Program_Project_FK1")
        Me.relationLU_Contact_Protocol_FK1 = Me.Relations("LU_Contact_Protocol_FK1")
        Me.relationProtocol_ProtocolVersion_FK1 = Me.Relations("Protocol_ProtocolVersion_FK1")
        Me.relationLU_DataLevel_SampleAttribute_FK1 = Me.Relations("LU_DataLevel_SampleAttribute_FK1")
        Me.relationLU_DataType_SampleAttribute_FK1 = Me.Relations("LU_DataType_SampleAttribute_FK1")
        Me.relationLU_Unit_SampleAttribute_FK1 = Me.Relations("LU_Unit_SampleAttribute_FK1")
        Me.relationMethod_Sample_Attribute_FK1 = Me.Relations("Method_Sample_Attribute_FK1")
        Me.relationSampleAttribute_SampleAttributeCode_FK1 = Me.Relations("SampleAttribute_SampleAttributeCode_FK1")
        Me.relationMethodAttribute_MethodAttributeCode_FK1 = Me.Relations("MethodAttribute_MethodAttributeCode_FK1")
        Me.relationMethod_Method_Attribute_FK1 = Me.Relations("Method_Method_Attribute_FK1")
        Me.relationLU_Unit_MethodAttribute_FK1 = Me.Relations("LU_Unit_MethodAttribute_FK1")
        Me.relationLU_DataType_MethodAttribute_FK1 = Me.Relations("LU_DataType_MethodAttribute_FK1")
        Me.relationLU_DataLevel_MethodAttribute_FK1 = Me.Relations("LU_DataLevel_MethodAttribute_FK1")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "PMDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PMDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableLU_Contact = New LU_ContactDataTable()
        MyBase.Tables.Add(Me.tableLU_Contact)
        Me.tableSchema_Version = New Schema_VersionDataTable()
        MyBase.Tables.Add(Me.tableSchema_Version)
        Me.tableLU_DataLevel = New LU_DataLevelDataTable()
        MyBase.Tables.Add(Me.tableLU_DataLevel)
        Me.tableLU_DataType = New LU_DataTypeDataTable()
        MyBase.Tables.Add(Me.tableLU_DataType)
        Me.tableLU_Shape = New LU_ShapeDataTable()
        MyBase.Tables.Add(Me.tableLU_Shape)
        Me.tableLU_Unit = New LU_UnitDataTable()
        MyBase.Tables.Add(Me.tableLU_Unit)
        Me.tableMethod = New MethodDataTable()
        MyBase.Tables.Add(Me.tableMethod)
        Me.tableMethodAttribute = New MethodAttributeDataTable()
        MyBase.Tables.Add(Me.tableMethodAttribute)
        Me.tableMethodAttributeCode = New MethodAttributeCodeDataTable()
        MyBase.Tables.Add(Me.tableMethodAttributeCode)
        Me.tableMethodVersion = New MethodVersionDataTable()
        MyBase.Tables.Add(Me.tableMethodVersion)
        Me.tableMM_Method_Reference = New MM_Method_ReferenceDataTable()
        MyBase.Tables.Add(Me.tableMM_Method_Reference)
        Me.tableMM_Organization_Method = New MM_Organization_MethodDataTable()
        MyBase.Tables.Add(Me.tableMM_Organization_Method)
        Me.tableMM_Project_Protocol = New MM_Project_ProtocolDataTable()
        MyBase.Tables.Add(Me.tableMM_Project_Protocol)
        Me.tableMM_Protocol_Method = New MM_Protocol_MethodDataTable()
        MyBase.Tables.Add(Me.tableMM_Protocol_Method)
        Me.tableOrganization = New OrganizationDataTable()
        MyBase.Tables.Add(Me.tableOrganization)
        Me.tableOrganizationGroup = New OrganizationGroupDataTable()
        MyBase.Tables.Add(Me.tableOrganizationGroup)
        Me.tableProgram = New ProgramDataTable()
        MyBase.Tables.Add(Me.tableProgram)
        Me.tableProject = New ProjectDataTable()
        MyBase.Tables.Add(Me.tableProject)
        Me.tableProtocol = New ProtocolDataTable()
        MyBase.Tables.Add(Me.tableProtocol)
        Me.tableProtocolVersion = New ProtocolVersionDataTable()
        MyBase.Tables.Add(Me.tableProtocolVersion)
        Me.tableReference_Book = New Reference_BookDataTable()
        MyBase.Tables.Add(Me.tableReference_Book)
        Me.tableReference_Journal = New Reference_JournalDataTable()
        MyBase.Tables.Add(Me.tableReference_Journal)
        Me.tableReference_WebSite = New Reference_WebSiteDataTable()
        MyBase.Tables.Add(Me.tableReference_WebSite)
        Me.tableSampleAttribute = New SampleAttributeDataTable()
        MyBase.Tables.Add(Me.tableSampleAttribute)
        Me.tableSampleAttributeCode = New SampleAttributeCodeDataTable()
        MyBase.Tables.Add(Me.tableSampleAttributeCode)
        Me.relationLU_Shape_Method_FK1 = New Global.System.Data.DataRelation("LU_Shape_Method_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Shape.LU_Shape_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethod.Method_Shape_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Shape_Method_FK1)
        Me.relationMethod_MethodVersion_FK1 = New Global.System.Data.DataRelation("Method_MethodVersion_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodVersion.MethodVersion_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_MethodVersion_FK1)
        Me.relationMethod_MM_Method_Reference_FK1 = New Global.System.Data.DataRelation("Method_MM_Method_Reference_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Method_Reference.MM_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_MM_Method_Reference_FK1)
        Me.relationMethod_MM_Organization_Method_FK1 = New Global.System.Data.DataRelation("Method_MM_Organization_Method_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Organization_Method.MM_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_MM_Organization_Method_FK1)
        Me.relationOrganization_MM_Organization_Method_FK1 = New Global.System.Data.DataRelation("Organization_MM_Organization_Method_FK1", New Global.System.Data.DataColumn() {Me.tableOrganization.Organization_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Organization_Method.MM_Organization_GUIDColumn}, false)
        Me.Relations.Add(Me.relationOrganization_MM_Organization_Method_FK1)
        Me.relationProject_MM_Project_Protocol_FK1 = New Global.System.Data.DataRelation("Project_MM_Project_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableProject.Project_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Project_Protocol.MM_Project_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProject_MM_Project_Protocol_FK1)
        Me.relationProtocol_MM_Project_Protocol_FK1 = New Global.System.Data.DataRelation("Protocol_MM_Project_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Project_Protocol.MM_Protocol_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProtocol_MM_Project_Protocol_FK1)
        Me.relationMethod_MM_Protocol_Method_FK1 = New Global.System.Data.DataRelation("Method_MM_Protocol_Method_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Protocol_Method.MM_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_MM_Protocol_Method_FK1)
        Me.relationProtocol_MM_Protocol_Method_FK1 = New Global.System.Data.DataRelation("Protocol_MM_Protocol_Method_FK1", New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Protocol_Method.MM_Protocol_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProtocol_MM_Protocol_Method_FK1)
        Me.relationOrganizationGroup_Organization_FK1 = New Global.System.Data.DataRelation("OrganizationGroup_Organization_FK1", New Global.System.Data.DataColumn() {Me.tableOrganizationGroup.OrganizationGroup_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn}, false)
        Me.Relations.Add(Me.relationOrganizationGroup_Organization_FK1)
        Me.relationLU_Contact_Program_FK1 = New Global.System.Data.DataRelation("LU_Contact_Program_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProgram.Program_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Program_FK1)
        Me.relationLU_Contact_Project_FK1 = New Global.System.Data.DataRelation("LU_Contact_Project_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProject.Project_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Project_FK1)
        Me.relationProgram_Project_FK1 = New Global.System.Data.DataRelation("Program_Project_FK1", New Global.System.Data.DataColumn() {Me.tableProgram.Program_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProject.Project_Program_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProgram_Project_FK1)
        Me.relationLU_Contact_Protocol_FK1 = New Global.System.Data.DataRelation("LU_Contact_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Protocol_FK1)
        Me.relationProtocol_ProtocolVersion_FK1 = New Global.System.Data.DataRelation("Protocol_ProtocolVersion_FK1", New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProtocol_ProtocolVersion_FK1)
        Me.relationLU_DataLevel_SampleAttribute_FK1 = New Global.System.Data.DataRelation("LU_DataLevel_SampleAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleAttribute.SampleAtt_DataLevel_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_DataLevel_SampleAttribute_FK1)
        Me.relationLU_DataType_SampleAttribute_FK1 = New Global.System.Data.DataRelation("LU_DataType_SampleAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_DataType.LU_DataType_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleAttribute.SampleAtt_DataType_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_DataType_SampleAttribute_FK1)
        Me.relationLU_Unit_SampleAttribute_FK1 = New Global.System.Data.DataRelation("LU_Unit_SampleAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Unit.LU_Unit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleAttribute.SampleAtt_Unit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Unit_SampleAttribute_FK1)
        Me.relationMethod_Sample_Attribute_FK1 = New Global.System.Data.DataRelation("Method_Sample_Attribute_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleAttribute.SampleAtt_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_Sample_Attribute_FK1)
        Me.relationSampleAttribute_SampleAttributeCode_FK1 = New Global.System.Data.DataRelation("SampleAttribute_SampleAttributeCode_FK1", New Global.System.Data.DataColumn() {Me.tableSampleAttribute.SampleAtt_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleAttribute_SampleAttributeCode_FK1)
        Me.relationMethodAttribute_MethodAttributeCode_FK1 = New Global.System.Data.DataRelation("MethodAttribute_MethodAttributeCode_FK1", New Global.System.Data.DataColumn() {Me.tableMethodAttribute.MethodAtt_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethodAttribute_MethodAttributeCode_FK1)
        Me.relationMethod_Method_Attribute_FK1 = New Global.System.Data.DataRelation("Method_Method_Attribute_FK1", New Global.System.Data.DataColumn() {Me.tableMethod.Method_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodAttribute.MethodAtt_Method_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMethod_Method_Attribute_FK1)
        Me.relationLU_Unit_MethodAttribute_FK1 = New Global.System.Data.DataRelation("LU_Unit_MethodAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Unit.LU_Unit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodAttribute.MethodAtt_Unit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Unit_MethodAttribute_FK1)
        Me.relationLU_DataType_MethodAttribute_FK1 = New Global.System.Data.DataRelation("LU_DataType_MethodAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_DataType.LU_DataType_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodAttribute.MethodAtt_DataType_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_DataType_MethodAttribute_FK1)
        Me.relationLU_DataLevel_MethodAttribute_FK1 = New Global.System.Data.DataRelation("LU_DataLevel_MethodAttribute_FK1", New Global.System.Data.DataColumn() {Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMethodAttribute.MethodAtt_DataLevel_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_DataLevel_MethodAttribute_FK1)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_Contact() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSchema_Version() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_DataLevel() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_DataType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_Shape() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_Unit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMethod() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMethodAttribute() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMethodAttributeCode() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMethodVersion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_Method_Reference() As Boolean
        Return false
    End Function
    
End Class
End Namespace
