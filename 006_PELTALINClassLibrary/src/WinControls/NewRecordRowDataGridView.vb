Namespace WinControls
    ''' <summary>
    ''' A bound grid whose row for new records acts under Mono as .NET's does: entering the row adds
    ''' one record, filled through DefaultValuesNeeded, and leaving that record untouched drops it.
    ''' Mono's own grid takes the row out and adds two records, committing the first one empty; it
    ''' never raises DefaultValuesNeeded, and it shows a committed record twice.
    ''' </summary>
    Public Class NewRecordRowDataGridView
        Inherits DataGridView

        ' The record added for the row for new records and its values as added, until it is ended.
        Private _AddedRecord As DataRowView
        Private _AddedValues As Object()
        Private _Refreshing As Boolean

        ''' <summary>
        ''' Mono calls this as the current cell enters the row for new records, and also when the
        ''' list position moves onto a record the grid has not shown yet (then nothing is added).
        ''' </summary>
        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
            If Type.GetType("Mono.Runtime") Is Nothing Then MyBase.OnUserAddedRow(e) : Return ' .NET's grid adds the record itself
            Dim records As CurrencyManager = CType(BindingContext(DataSource, DataMember), CurrencyManager)
            If records.Count >= Rows.Count Then CurrentCell = Nothing : Return
            Dim column As Integer = CurrentCell.ColumnIndex
            records.AddNew()
            Dim record As DataRowView = CType(records.Current, DataRowView)
            ShowRecordsOnce()
            Dim row As Integer = records.List.IndexOf(record)
            OnDefaultValuesNeeded(New DataGridViewRowEventArgs(Rows(row)))
            _AddedRecord = record
            _AddedValues = record.Row.ItemArray
            CurrentCell = Rows(row).Cells(column)
        End Sub

        ''' <summary>
        ''' Leaves the current cell alone while the records are shown again, and ends the added record
        ''' when the current cell leaves its row.
        ''' </summary>
        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            If _Refreshing Then Return False
            ' While binding, Mono moves the current cell onto a record whose row is not shown yet (the
            ' row there is still the row for new records) and begins an edit that commits no value.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso DataSource IsNot Nothing AndAlso rowIndex >= 0 AndAlso rowIndex < Rows.Count AndAlso Rows(rowIndex).IsNewRow AndAlso CType(BindingContext(DataSource, DataMember), CurrencyManager).Count > rowIndex Then Return False
            ' The row for new records below the added record moves up when that record is dropped.
            If _AddedRecord IsNot Nothing AndAlso CurrentCell IsNot Nothing AndAlso rowIndex <> CurrentCell.RowIndex Then
                Dim row As Integer = CurrentCell.RowIndex
                If EndAddedRecord() AndAlso rowIndex > row Then rowIndex -= 1
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ''' <summary>
        ''' Commits the open cell, then drops the added record when it still holds the values it was
        ''' added with, or commits it otherwise. True when it was dropped.
        ''' </summary>
        Public Function EndAddedRecord() As Boolean
            Dim record As DataRowView = _AddedRecord
            _AddedRecord = Nothing
            If record Is Nothing OrElse Not record.IsNew Then Return False
            EndEdit()
            LeaveCurrentCell()
            If record.Row.ItemArray.Select(AddressOf Blank).SequenceEqual(_AddedValues.Select(AddressOf Blank)) Then record.CancelEdit() : Return True
            Try
                record.EndEdit()
            Catch ex As Exception
                ' As .NET's grid does, DataError reports a record that cannot be committed; it stays added.
                _AddedRecord = record
                OnDataError(False, New DataGridViewDataErrorEventArgs(ex, 0, Rows.Count - 2, DataGridViewDataErrorContexts.Commit))
                Return False
            End Try
            ShowRecordsOnce()
            Return False
        End Function

        ' Mono moves a current cell into the rows it takes out when records go or are shown again.
        Private Sub LeaveCurrentCell()
            If IsCurrentCellInEditMode Then CancelEdit()
            CurrentCell = Nothing
        End Sub

        ' Shows each record once again (Mono shows a committed added record twice).
        Private Sub ShowRecordsOnce()
            LeaveCurrentCell()
            _Refreshing = True
            Try
                CType(BindingContext(DataSource, DataMember), CurrencyManager).Refresh()
            Finally
                _Refreshing = False
            End Try
        End Sub

        Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
            Return New RecordRows(Me)
        End Function

        ''' <summary>
        ''' Rows whose Remove takes the bound record out of the list. Mono's takes the row out of the
        ''' grid only, so the record stays and the rows below show the values of the next records.
        ''' </summary>
        Private Class RecordRows
            Inherits DataGridViewRowCollection

            Public Sub New(ByVal grid As DataGridView)
                MyBase.New(grid)
            End Sub

            Public Overrides Sub Remove(ByVal dataGridViewRow As DataGridViewRow)
                Dim grid As NewRecordRowDataGridView = CType(DataGridView, NewRecordRowDataGridView)
                If Type.GetType("Mono.Runtime") Is Nothing OrElse grid.DataSource Is Nothing OrElse dataGridViewRow.IsNewRow Then MyBase.Remove(dataGridViewRow) : Return
                Dim record As Object = dataGridViewRow.DataBoundItem
                If record Is grid._AddedRecord Then grid._AddedRecord = Nothing
                grid.LeaveCurrentCell()
                Dim records As CurrencyManager = CType(grid.BindingContext(grid.DataSource, grid.DataMember), CurrencyManager)
                records.RemoveAt(records.List.IndexOf(record))
                grid.ShowRecordsOnce()
            End Sub
        End Class

        ' An empty text, which a cell left without typing writes, counts as no value.
        Private Shared Function Blank(ByVal value As Object) As Object
            Return If("".Equals(value), DBNull.Value, value)
        End Function

    End Class
End Namespace
