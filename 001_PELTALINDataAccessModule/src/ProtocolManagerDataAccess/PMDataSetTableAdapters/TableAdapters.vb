Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace ProtocolManagerDataAccess.PMDataSetTableAdapters

    ' The SQL Server table adapters of PMDataSet that have no generated file, in short form
    ' (SqlTableAdapter): the selects are the ones SqlCEQuery names for each table.

    Public Class LU_ShapeTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' The table name is passed as a literal string and the select comes from a separate
            ' SqlCEQuery member, so renaming a table means changing both here; nothing ties the
            ' two together at compile time.
            MyBase.New("LU_Shape", SqlCEQuery.Sel_LU_Shape)
        End Sub
    End Class

    ''' <summary>
    ''' Like every adapter in this namespace, this one has only a parameterless constructor that
    ''' hands the base SqlTableAdapter the table name and that table's select.
    ''' </summary>
    Public Class MM_Organization_MethodTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_Organization_Method", SqlCEQuery.Sel_MM_Organization_Method)
        End Sub
    End Class

    Public Class MM_Project_ProtocolTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_Project_Protocol", SqlCEQuery.Sel_MM_Project_Protocol)
        End Sub
    End Class

    Public Class MM_Protocol_MethodTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MM_Protocol_Method", SqlCEQuery.Sel_MM_Protocol_Method)
        End Sub
    End Class

    ''' <summary>
    ''' MethodAttributeCode and MethodAttribute each get their own adapter and their own select from
    ''' SqlCEQuery, even though their names are close.
    ''' </summary>
    Public Class MethodAttributeCodeTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MethodAttributeCode", SqlCEQuery.Sel_MethodAttributeCode)
        End Sub
    End Class

    Public Class MethodAttributeTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MethodAttribute", SqlCEQuery.Sel_MethodAttribute)
        End Sub
    End Class

    Public Class MethodVersionTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("MethodVersion", SqlCEQuery.Sel_MethodVersion)
        End Sub
    End Class

    Public Class OrganizationGroupTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("OrganizationGroup", SqlCEQuery.Sel_OrganizationGroup)
        End Sub
    End Class

    ''' <summary>
    ''' The two sample attribute tables follow the same split as the method attribute tables above,
    ''' one adapter and one select each.
    ''' </summary>
    Public Class SampleAttributeCodeTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("SampleAttributeCode", SqlCEQuery.Sel_SampleAttributeCode)
        End Sub
    End Class

    Public Class SampleAttributeTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            MyBase.New("SampleAttribute", SqlCEQuery.Sel_SampleAttribute)
        End Sub
    End Class

    Public Class Schema_VersionTableAdapter
        Inherits SqlTableAdapter
        Public Sub New()
            ' Unlike the other adapters, the select member here is not the table name after Sel_.
            ' It is Sel_SchemaVersion, without the underscore that the table name Schema_Version
            ' has.
            MyBase.New("Schema_Version", SqlCEQuery.Sel_SchemaVersion)
        End Sub
    End Class

End Namespace
