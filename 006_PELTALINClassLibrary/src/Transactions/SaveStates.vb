Imports PELTALIN.ErrorModule

Namespace Global.PELTALIN.DataAccessModule.Transactions
''' <summary>
''' Save points over the tables of a DataSet (and tables added later). While recording, every row
''' added, changed or deleted is written to the undo tape; a save point marks a place on the tape.
''' HasChanges tells whether the tape holds entries after a save point, Undo reverts those entries
''' (newest first) and Redo puts back what the last Undo reverted.
''' </summary>
Public Class SaveStates
    Implements IDisposable

    Friend Enum TapeAction
        Add
        Change
        Delete
    End Enum

    Friend Class TapeEntry
        Public Action As TapeAction
        Public Row As DataRow
        Public StateBefore As DataRowState
        Public Before As Object()
        Public After As Object()
    End Class

    Friend _undoTape As New List(Of TapeEntry)
    Private _redoTape As New List(Of TapeEntry)
    Private _SavePoints As New Dictionary(Of StateKey, Integer)
    Private _Tables As New List(Of DataTable)
    Private _Recording As Boolean = True
    Private _Replaying As Boolean = False

    Public Sub New(ByVal CurrentDataset As DataSet)
        For Each table As DataTable In CurrentDataset.Tables
            AddDataTable(table)
        Next
    End Sub

    ''' <summary>
    ''' Records the changes of this table too, from now on.
    ''' </summary>
    Public Sub AddDataTable(ByVal table As DataTable)
        If table Is Nothing OrElse _Tables.Contains(table) Then Exit Sub
        _Tables.Add(table)
        AddHandler table.RowChanging, AddressOf Table_RowChanging
        AddHandler table.RowChanged, AddressOf Table_RowChanged
        AddHandler table.RowDeleting, AddressOf Table_RowDeleting
    End Sub

    Public Function SetSavePoint() As StateKey
        Dim key As New StateKey
        _SavePoints.Add(key, _undoTape.Count)
        Return key
    End Function

    ''' <summary>
    ''' With no save point left, the tape is emptied.
    ''' </summary>
    Public Sub RemoveSavePoint(ByVal key As StateKey)
        If key IsNot Nothing Then _SavePoints.Remove(key)
        If _SavePoints.Count = 0 Then
            _undoTape.Clear()
            _redoTape.Clear()
        End If
    End Sub

    ''' <summary>
    ''' A removed save point (the form has saved and closes) has nothing left to compare against.
    ''' </summary>
    Public Function HasChanges(ByVal key As StateKey) As Boolean
        If key Is Nothing OrElse Not _SavePoints.ContainsKey(key) Then Return False
        Return _undoTape.Count > Position(key)
    End Function

    ''' <summary>
    ''' Reverts every change taped after the save point, newest first.
    ''' </summary>
    Public Sub Undo(ByVal key As StateKey)
        Dim start As Integer = Position(key)
        _redoTape.Clear()
        _Replaying = True
        Try
            For i As Integer = _undoTape.Count - 1 To start Step -1
                Revert(_undoTape(i))
                _redoTape.Add(_undoTape(i))
            Next
            _undoTape.RemoveRange(start, _undoTape.Count - start)
        Finally
            _Replaying = False
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the changes the last Undo reverted.
    ''' </summary>
    Public Sub Redo()
        _Replaying = True
        Try
            For i As Integer = _redoTape.Count - 1 To 0 Step -1
                Replay(_redoTape(i))
                _undoTape.Add(_redoTape(i))
            Next
            _redoTape.Clear()
        Finally
            _Replaying = False
        End Try
    End Sub

    ''' <summary>
    ''' Recording goes on again after Pause.
    ''' </summary>
    Public Sub Start()
        _Recording = True
    End Sub

    ''' <summary>
    ''' Changes made while paused are not taped (for example the rows a save rewrites).
    ''' </summary>
    Public Sub Pause()
        _Recording = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each table As DataTable In _Tables
            RemoveHandler table.RowChanging, AddressOf Table_RowChanging
            RemoveHandler table.RowChanged, AddressOf Table_RowChanged
            RemoveHandler table.RowDeleting, AddressOf Table_RowDeleting
        Next
        _Tables.Clear()
        _undoTape.Clear()
        _redoTape.Clear()
        _SavePoints.Clear()
    End Sub

    Private Function Position(ByVal key As StateKey) As Integer
        If key IsNot Nothing AndAlso _SavePoints.ContainsKey(key) Then Return _SavePoints(key)
        Return 0
    End Function

    Private ReadOnly Property Taping() As Boolean
        Get
            Return _Recording AndAlso Not _Replaying
        End Get
    End Property

    Private Shared Function Values(ByVal row As DataRow, ByVal version As DataRowVersion) As Object()
        Dim result(row.Table.Columns.Count - 1) As Object
        For i As Integer = 0 To result.Length - 1
            result(i) = row(i, version)
        Next
        Return result
    End Function

    Private Sub Table_RowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        Try
            ' A change is taped only when a value really differs; ending an edit that changed
            ' nothing leaves no entry, nor does an empty text box writing "" over a null.
            If Not Taping OrElse e.Action <> DataRowAction.Change Then Exit Sub
            If Not e.Row.HasVersion(DataRowVersion.Current) OrElse Not e.Row.HasVersion(DataRowVersion.Proposed) Then Exit Sub
            Dim before As Object() = Values(e.Row, DataRowVersion.Current)
            Dim after As Object() = Values(e.Row, DataRowVersion.Proposed)
            For i As Integer = 0 To before.Length - 1
                If Not Object.Equals(If(IsDBNull(before(i)), "", before(i)), If(IsDBNull(after(i)), "", after(i))) Then
                    _undoTape.Add(New TapeEntry With {.Action = TapeAction.Change, .Row = e.Row, .StateBefore = e.Row.RowState, .Before = before, .After = after})
                    _redoTape.Clear()
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub Table_RowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        Try
            If Not Taping OrElse e.Action <> DataRowAction.Add Then Exit Sub
            _undoTape.Add(New TapeEntry With {.Action = TapeAction.Add, .Row = e.Row, .StateBefore = DataRowState.Detached, .After = Values(e.Row, DataRowVersion.Current)})
            _redoTape.Clear()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub Table_RowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        Try
            If Not Taping Then Exit Sub
            _undoTape.Add(New TapeEntry With {.Action = TapeAction.Delete, .Row = e.Row, .StateBefore = e.Row.RowState, .Before = Values(e.Row, DataRowVersion.Current)})
            _redoTape.Clear()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Shared Sub Revert(ByVal entry As TapeEntry)
        Dim row As DataRow = entry.Row
        Select Case entry.Action
            Case TapeAction.Add
                ' Only a row still waiting to be saved is taken out again; a row filled from the
                ' database arrives accepted and stays.
                If row.RowState = DataRowState.Added Then row.RejectChanges()
            Case TapeAction.Change
                If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Exit Sub
                If entry.StateBefore = DataRowState.Unchanged Then
                    row.RejectChanges()
                Else
                    row.ItemArray = entry.Before
                End If
            Case TapeAction.Delete
                If row.RowState = DataRowState.Deleted Then
                    row.RejectChanges()
                    If entry.StateBefore = DataRowState.Modified Then row.ItemArray = entry.Before
                ElseIf row.RowState = DataRowState.Detached Then
                    ' A deleted new row has left its table; it comes back as a new row.
                    row.ItemArray = entry.Before
                    row.Table.Rows.Add(row)
                End If
        End Select
    End Sub

    Private Shared Sub Replay(ByVal entry As TapeEntry)
        Dim row As DataRow = entry.Row
        Select Case entry.Action
            Case TapeAction.Add
                If row.RowState = DataRowState.Detached Then
                    row.ItemArray = entry.After
                    row.Table.Rows.Add(row)
                End If
            Case TapeAction.Change
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then row.ItemArray = entry.After
            Case TapeAction.Delete
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then row.Delete()
        End Select
    End Sub

End Class
End Namespace
