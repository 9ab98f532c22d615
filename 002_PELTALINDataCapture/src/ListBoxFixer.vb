Public Class ListBoxFixer

    Private _ListBox As ListBox
    Private listBox1_selection As New List(Of Integer)
    ' declare a custom event
    Public Delegate Sub SelectedIndexChanged(sender As Object, e As EventArgs)
    Private Event _selectedIndexChanged As SelectedIndexChanged
    'add a flag to control the event firing
    Private _FireEvent As Boolean = True

    ''' <summary>
    ''' A click that lands on no item restores the tracked selection with tracking turned off, so the
    ''' SetSelected calls below do not overwrite listBox1_selection. Tracking is turned back on once
    ''' the selection has been restored.
    ''' </summary>
    Private Sub MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' the following code restores the selections made when
        ' a CTRL-Click event is cancelled
        Dim index = _ListBox.IndexFromPoint(e.X, e.Y)
        If index < 0 Then
            _FireEvent = False
            For i = 0 To _ListBox.Items.Count - 1
                If listBox1_selection.Contains(i) Then
                    _ListBox.SetSelected(i, True)
                Else
                    _ListBox.SetSelected(i, False)
                End If
            Next
            _FireEvent = True
        Else
            ' A click on an item turns tracking back on, so the change it makes is recorded.
            _FireEvent = True
        End If

    End Sub

    Property FireEvent As Boolean
        Get
            Return _FireEvent
        End Get
        Set(value As Boolean)
            _FireEvent = value
        End Set
    End Property

    Public Sub New(lb As ListBox)

        ' remove any existing handlers to prevent event from firing twice
        Try
            RemoveHandler _ListBox.MouseUp, New MouseEventHandler(AddressOf MouseUp)
            RemoveHandler _ListBox.SelectedIndexChanged, AddressOf SelectedIndexChanged_Evt
        Catch ex As Exception

        End Try

        ' add a handler for the MouseUp event
        ' add a listener for the index changed event
        _ListBox = lb
        _FireEvent = True
        AddHandler _ListBox.MouseUp, New MouseEventHandler(AddressOf MouseUp)
        AddHandler _ListBox.SelectedIndexChanged, AddressOf SelectedIndexChanged_Evt

    End Sub

    Private Sub SelectedIndexChanged_Evt(sender As Object, e As EventArgs)

        If _FireEvent Then
            ' The sender is cast to ListBox, so this handler must be attached only to a ListBox.
            TrackSelectionChange(CType(sender, ListBox), listBox1_selection)
        End If

    End Sub

    ' this method must be called from the ListBox.SelectedIndexChanged even
    Public Sub TrackSelectionChange(lb As ListBox, selection As List(Of Integer))

        ' when an item is added to the selection, add that index to
        ' the list if it is not there yet
        Dim this_selection = lb.SelectedIndices
        ' New indices go on the end, so earlier entries keep their order.
        For Each index As Integer In this_selection
            If Not selection.Contains(index) Then selection.Add(index)
        Next

        ' when an item is no longer selected, remove it from the list
        For Each index In New List(Of Integer)(selection)
            If Not this_selection.Contains(index) Then selection.Remove(index)
        Next

    End Sub

End Class
