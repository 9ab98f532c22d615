Imports System.IO
Imports System.Reflection
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports Xunit

''' <summary>
''' The local edition's protocol data instance (PMLiteDataInstance) on a new project file.
''' </summary>
Public Class ProtocolDataInstanceTests

    ''' <summary>
    ''' Builds a method with two fields in a new project file and saves it. It then deletes one
    ''' field and saves again. Finally it reads the file through a second instance, so the check
    ''' sees only what reached the file.
    ''' </summary>
    <Fact>
    Public Sub DeletedMethodAttribute_IsSavedWithTheWholeDataset()
        Dim file As String = Path.Combine(Path.GetTempPath(), "Protocol_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim instance As New PMLiteDataInstance(info)
        Dim pm As PMDataSet = instance.DataSet
        ' With constraints off, the new shape, data level and unit GUIDs set below need no
        ' matching rows in their own tables.
        pm.EnforceConstraints = False
        Dim method As PMDataSet.MethodRow = pm.Method.NewMethodRow()
        method.Method_GUID = Guid.NewGuid() : method.Method_ID = 1 : method.Method_Name = "Tree Count" : method("Method_Shape_GUID") = Guid.NewGuid()
        method("Method_Production") = True : method("Method_Retired") = False : method("Method_SingleRecord") = False
        pm.Method.AddMethodRow(method)
        For Each name As String In {"Index", "Height"}
            Dim row As PMDataSet.MethodAttributeRow = pm.MethodAttribute.NewMethodAttributeRow()
            row.MethodAtt_GUID = Guid.NewGuid() : row.MethodAtt_Method_GUID = method.Method_GUID : row.MethodAtt_FieldName = name : row.MethodAtt_Caption = name
            ' The order is the row count before the add plus one, so Index gets 1 and Height gets
            ' 2.
            row("MethodAtt_DataType_GUID") = New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") : row("MethodAtt_Order") = pm.MethodAttribute.Rows.Count + 1
            For Each flag As String In {"AllowNull", "LimitToList", "Visible", "Rolldown", "ReadOnly"}
                ' A flag is set only where the table has that column, so the rows build against
                ' whichever of these columns the dataset defines.
                If pm.MethodAttribute.Columns.Contains("MethodAtt_" & flag) Then row("MethodAtt_" & flag) = True
            Next
            row("MethodAtt_DataLevel_GUID") = Guid.NewGuid() : row("MethodAtt_Unit_GUID") = Guid.NewGuid()
            pm.MethodAttribute.AddMethodAttributeRow(row)
        Next
        ' The first save writes the method and both of its fields.
        Assert.True(instance.UpdateEntireDataset())

        ' The user removes one field of the method and saves the protocol data again.
        pm.MethodAttribute.Single(Function(r) r.MethodAtt_FieldName = "Index").Delete()
        ' After Delete, the Index row stays in the table as a deleted row. This second save has to
        ' carry that deletion into the file.
        Assert.True(instance.UpdateEntireDataset())

        ' A new instance on the same file loads what was written. Only Height is left if the
        ' deletion was saved.
        Assert.Equal({"Height"}, New PMLiteDataInstance(info).DataSet.MethodAttribute.Select(Function(r) r.MethodAtt_FieldName))
    End Sub

    ''' <summary>
    ''' The loop makes the production method first, so books(0) is the production method's book and
    ''' books(1) the development method's. The check expects only books(0) to pass the filter.
    ''' </summary>
    <Fact>
    Public Sub ProtocolFileImport_DropsOnlyTheReferencesOfADevelopmentMethod()
        ' A protocol file with a production and a development method, each citing its own book.
        Dim file As New PMDataSet
        Dim books As New List(Of Guid)
        For Each production As Boolean In {True, False}
            Dim method As PMDataSet.MethodRow = file.Method.NewMethodRow()
            method.Method_GUID = Guid.NewGuid() : method.Method_Name = "Method" : method("Method_Shape_GUID") = Guid.NewGuid()
            method("Method_Production") = production : method("Method_Retired") = False
            file.Method.AddMethodRow(method)
            Dim book As PMDataSet.Reference_BookRow = file.Reference_Book.NewReference_BookRow()
            book.Book_GUID = Guid.NewGuid()
            file.Reference_Book.AddReference_BookRow(book)
            ' The link row ties each book to its own method, so dropping a method's references can
            ' be checked book by book.
            file.MM_Method_Reference.AddMM_Method_ReferenceRow(book.Book_GUID, method, True, 0)
            books.Add(book.Book_GUID)
        Next

        ' FilterDataSet is static and non-public, so it is found by reflection on the data access
        ' assembly. Invoke gets Nothing as its target because the method is static.
        Dim filter As MethodInfo = GetType(PMDataSet).Assembly.GetType("PELTALIN.DataAccessModule.Import_Helpers").GetMethod("FilterDataSet", BindingFlags.Static Or BindingFlags.NonPublic)
        ' The arguments are the source set, a new empty target set and two empty strings. The
        ' result is cast back to a PMDataSet.
        Dim imported As PMDataSet = CType(filter.Invoke(Nothing, {file, New PMDataSet, "", ""}), PMDataSet)

        ' Only the production method's book is expected; the development method's book must not
        ' appear.
        Assert.Equal({books(0)}, imported.Reference_Book.Select(Function(r) r.Book_GUID))
    End Sub
End Class
