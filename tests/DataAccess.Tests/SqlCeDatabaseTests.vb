Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports Xunit

''' <summary>
''' Local project files (SQL Server Compact stand-in): creating one through the project dialog, a
''' GUID-keyed row through the program's adapters, and the check of the file's module.
''' </summary>
Public Class SqlCeDatabaseTests

    ''' <summary>
    ''' Each call gives a new unique .sdf path in the temp folder, so no two tests share a file.
    ''' </summary>
    Private Shared Function TempFile() As String
        Return Path.Combine(Path.GetTempPath(), "SqlCeTest_" & Guid.NewGuid().ToString("N") & ".sdf")
    End Function

    ''' <summary>
    ''' Reads a non-public instance property of the dialog by name, which is how the tests reach its
    ''' controls. If no property has that name, GetProperty returns Nothing and the GetValue call
    ''' fails.
    ''' </summary>
    Private Shared Function Member(ByVal form As CEDatabaseSelect, ByVal name As String) As Object
        Return GetType(CEDatabaseSelect).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    ''' <summary>
    ''' Calls the OK button's handler directly, with a Nothing sender and empty event args, in place
    ''' of a click on the button.
    ''' </summary>
    Private Shared Sub ClickOk(ByVal form As CEDatabaseSelect)
        GetType(CEDatabaseSelect).GetMethod("btnOK_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Creates a project through the dialog in create mode. It then opens a second dialog in
    ''' existing mode and picks the same file from its recent-projects list.
    ''' </summary>
    <Fact>
    Public Sub NewProject_IsCreatedVerifiedAndReopenedFromTheRecentList()
        Dim file As String = TempFile()
        Using dialog As New CEDatabaseSelect(SqlCeTools.SchemaModuleName, SqlCeTools.SchemaVersion, CEDatabaseSelect.OpenProjectType.CreateNew)
            ' The path typed here is where the OK handler is expected to create the file.
            CType(Member(dialog, "txtProjectLocation"), TextBox).Text = file
            ClickOk(dialog)
            ' The handler is expected to set both Success and DialogResult once the file is
            ' created and verified.
            Assert.True(dialog.Success)
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using

        Using dialog As New CEDatabaseSelect(SqlCeTools.SchemaModuleName, SqlCeTools.SchemaVersion, CEDatabaseSelect.OpenProjectType.Existing)
            Dim list As ListView = CType(Member(dialog, "listView1"), ListView)
            ' The list keeps its selection in its window, so the window is made first.
            Assert.NotEqual(IntPtr.Zero, list.Handle)
            ' The check below requires the list entry at index 1 to be the file just created.
            list.Items(1).Selected = True
            ClickOk(dialog)
            ' The dialog hands back the chosen file through SelectedDatabaseInformation, whose
            ' DatabaseName must equal the created path.
            Assert.Equal(file, dialog.SelectedDatabaseInformation.DatabaseName)
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
    End Sub

    ''' <summary>
    ''' Writes one registration unit through the program's adapter inside a transaction. It reads
    ''' the row back with a GUID parameter and again with a GUID written as text.
    ''' </summary>
    <Fact>
    Public Sub GuidKeyedRow_IsWrittenAndReadBackThroughTheAdapters()
        Dim info As New SqlCEDatabaseInfoObject(TempFile())
        Assert.True(SqlCeTools.CreateDatabase(info.DatabaseName))
        Dim unitGuid As Guid = Guid.NewGuid()
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Dim units As New PELTALINDataSet.RegistrationUnitDataTable
            ' The four Nothing arguments leave the unit's remaining columns empty.
            units.AddRegistrationUnitRow(unitGuid, "Unit A", Nothing, Nothing, Nothing, Nothing)
            Using transaction As SqlCeTransaction = connection.BeginTransaction()
                Dim adapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, connection)
                ' The adapter's commands are given the open transaction before Update, so the
                ' insert runs inside it.
                adapter.SetAdapterTransactions(transaction)
                adapter.Update(units)
                ' CommitMode.Immediate flushes the commit to the file at once, before the reads
                ' below on the same connection.
                transaction.Commit(CommitMode.Immediate)
            End Using

            ' Read back by a GUID parameter, then by a lowercase GUID literal as the filter strings write it.
            Dim byParameter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitRegistrationUnit, connection)
            ' The select command of this adapter type takes the unit GUID as @RegUnit.
            byParameter.SelectCommand.Parameters.AddWithValue("@RegUnit", unitGuid)
            Dim stored As New PELTALINDataSet.RegistrationUnitDataTable
            byParameter.Fill(stored)
            Assert.Equal("Unit A", stored.FindByRegistrationUnit_GUID(unitGuid).RegistrationUnit_Name)
            ' Guid.ToString gives the lowercase hyphenated form. The query compares that text with
            ' the GUID column, and exactly one row must match.
            Dim count As Object = New SqlCeCommand("SELECT COUNT(*) FROM RegistrationUnit WHERE RegistrationUnit_GUID = '" & unitGuid.ToString() & "'", connection).ExecuteScalar()
            Assert.Equal(1, count)
        End Using
    End Sub

    ''' <summary>
    ''' Renames the schema module in the file's Schema_Version table. A new info object on the file
    ''' must still connect, but must not report the project schema module and must report the
    ''' protocol type.
    ''' </summary>
    <Fact>
    Public Sub FileOfAnotherModule_IsNotTakenForAProjectDatabase()
        Dim info As New SqlCEDatabaseInfoObject(TempFile())
        Assert.True(SqlCeTools.CreateDatabase(info.DatabaseName))
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            ' The statement has no WHERE clause, so every row of Schema_Version gets the new name.
            Dim command As New SqlCeCommand("UPDATE Schema_Version SET Schema_Name = @name", connection)
            command.Parameters.AddWithValue("@name", "Protocol Manager")
            command.ExecuteNonQuery()
        End Using

        ' A fresh info object reads the schema name back from the file, not from the object that
        ' created it.
        Dim reopened As New SqlCEDatabaseInfoObject(info.DatabaseName)
        Assert.True(reopened.TestConnection())
        ' Like does a pattern match, so the module name read from the file must not match the
        ' project module name even as a pattern.
        Assert.False(reopened.SchemaModuleName Like SqlCeTools.SchemaModuleName)
        Assert.Equal(DatabaseTools.DataBaseType.ProtocolManager, reopened.DatabaseType)
    End Sub

End Class
