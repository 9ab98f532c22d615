Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports Xunit

' A project unit editor as the builders of part 002 are written: it edits one row of the typed
' DataSet, and its save commits the row and moves the save point.
Public Class AbstractBuilderControlTests

    ''' <summary>
    ''' A minimal builder for the base class's change tracking: only CurrentEditRow and Save_Changes
    ''' carry behaviour, and the rest return or do nothing.
    ''' </summary>
    Private Class UnitBuilder
        Inherits AbstractBuilderControl

        Public Row As PELTALINDataSet.ProjectUnitRow

        Public Sub New(ByVal ds As PELTALINDataSet, ByVal row As PELTALINDataSet.ProjectUnitRow)
            MyBase.New(ds)
            Me.Row = row
        End Sub

        Public Overrides ReadOnly Property CurrentEditRow() As DataRow
            Get
                Return Row
            End Get
        End Property

        Public Overrides Function Save_Changes() As Boolean
            ' AcceptChanges runs before SetNewSavePoint, so the save point is taken with no
            ' pending changes; a later cancel then returns to the saved "South" rather than the
            ' first "North".
            Row.Table.DataSet.AcceptChanges()
            SetNewSavePoint()
            Return True
        End Function

        Public Overrides Function Delete_Records() As Boolean
            Return False
        End Function

        Protected Overrides Sub EndEdit()
        End Sub
    End Class

    Private ReadOnly DataSet As New PELTALINDataSet
    Private ReadOnly Unit As PELTALINDataSet.ProjectUnitRow

    Public Sub New()
        ' With constraints off, the unit row can be added without the parent rows or other columns
        ' the typed DataSet's constraints would otherwise check.
        DataSet.EnforceConstraints = False
        Unit = DataSet.ProjectUnit.NewProjectUnitRow()
        Unit.ProjectUnit_GUID = Guid.NewGuid() : Unit.ProjectUnit_Name = "North"
        DataSet.ProjectUnit.AddProjectUnitRow(Unit)
        ' Accepting here leaves "North" Unchanged before any builder exists, so each test starts
        ' with no pending changes.
        DataSet.AcceptChanges()
    End Sub

    <Fact>
    Public Sub Cancel_RevertsTheEditsMadeSinceTheSavePoint()
        Using builder As New UnitBuilder(DataSet, Unit)
            Dim cancelled As Boolean = False
            AddHandler builder.CancelChanges, Sub(sender) cancelled = True
            Unit.ProjectUnit_Name = "South"
            Dim added = DataSet.ProjectUnit.NewProjectUnitRow()
            added.ProjectUnit_GUID = Guid.NewGuid() : added.ProjectUnit_Name = "New"
            DataSet.ProjectUnit.AddProjectUnitRow(added)
            Assert.True(builder.HasChanges())

            ' Both the changed name and the added row must be undone; a row count of 1 shows the
            ' added row is removed, not just marked.
            builder.Cancel_Changes_Without_Dialog()

            Assert.True(cancelled)
            Assert.False(builder.HasChanges())
            Assert.Equal("North", Unit.ProjectUnit_Name)
            Assert.Equal(DataRowState.Unchanged, Unit.RowState)
            Assert.Equal(1, DataSet.ProjectUnit.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Save_MakesTheSavedStateTheOneCancelReturnsTo()
        Using builder As New UnitBuilder(DataSet, Unit)
            Unit.ProjectUnit_Name = "South"
            Assert.True(builder.Save_Changes())
            Assert.False(builder.HasChanges())

            Unit.ProjectUnit_Name = "East"
            ' A value change and then a Delete on the same row: cancel has to undo both, leaving
            ' it Unchanged with the saved name.
            Unit.Delete()
            builder.Cancel_Changes_Without_Dialog()

            Assert.Equal("South", Unit.ProjectUnit_Name)
            Assert.Equal(DataRowState.Unchanged, Unit.RowState)
        End Using
    End Sub

    <Fact>
    Public Sub Pause_LeavesChangesOutOfTheTape()
        Using builder As New UnitBuilder(DataSet, Unit)
            ' Edits made between Pause and Start are not recorded, so HasChanges stays False even
            ' though the row's value did change.
            builder.Pause()
            Unit.ProjectUnit_Name = "West"
            builder.Start()
            Assert.False(builder.HasChanges())
        End Using
    End Sub
End Class
