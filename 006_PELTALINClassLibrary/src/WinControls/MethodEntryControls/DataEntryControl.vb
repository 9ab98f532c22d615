' Builds a data-entry panel for one method's attributes. Method attributes appear either as a grid
' with one column per attribute or as a stack of per-attribute controls, and sample attributes
' always appear as a stack. All of these views bind to one BindingSource over the attribute data
' table given to the constructor. The constructor stores its inputs and wires the binding source,
' and only then does InitializeComponents pick the layout from the attribute type, the GridOnly
' flag and the method's single-record flag. GetMethodGrid builds the grid. GetMethodSplitContainer
' and GetSampleSplitContainer build the stacks through the GetAttributeBox overloads, which map
' each attribute row's codes, calculation or data type to a control. The grid handlers and the
' nested grid subclass shape keyboard, mouse, painting and data-error behaviour.
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeGridColumns
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Drawing

Namespace WinControls.MethodEntryControls
''' <summary>
''' A user control that hosts the attribute entry UI. The parameterless constructor leaves every
''' field unset and builds nothing. Only the full constructor produces usable content.
''' </summary>
<System.ComponentModel.ComplexBindingProperties("DataSource", "DataMember")> _
Public Class DataEntryControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The method being edited. Its single-record flag chooses between the form and grid layouts,
    ''' and its GUID filters which attribute rows are shown.
    ''' </summary>
    Private _MethodRow As PMDataSet.MethodRow
    ''' <summary>
    ''' Selects the method or sample attribute path. InitializeComponents throws (then logs) for any
    ''' other value.
    ''' </summary>
    Private _AttributeType As MethodDataEntryLauncher.AttributeType
    ''' <summary>
    ''' One binding source shared by the grid and every attribute control. Its DataSource is the
    ''' attribute data table passed to the constructor, so all views edit the same rows.
    ''' </summary>
    Private _BindingSource As BindingSource
    ''' <summary>
    ''' Receives errors from BindingSource_BindingComplete and ShowErrors. It is created on the
    ''' components container, so it is disposed with the control.
    ''' </summary>
    Private _ErrorProvider As ErrorProvider
    ''' <summary>
    ''' Set only by GetMethodGrid. It stays Nothing in the pure form layout, which is why EndEdit
    ''' tests it before use.
    ''' </summary>
    Private _MethodAttributeDataGrid As DataGridView
    ''' <summary>
    ''' Table adapter whose MethodAttributeDataTable raises TableNewRow for rolldown copying. It is
    ''' also handed to calculation controls, which refuse to build without it.
    ''' </summary>
    Private _TableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Filters the local species list shown for local species attributes.
    ''' </summary>
    Private _registrationUnitGUID As System.Guid
    ''' <summary>
    ''' May be Nothing. In that case the grid gets no settings extender, and local species
    ''' attributes get no column or control.
    ''' </summary>
    Private _PELTALINDataSet As IDataInstance
    Private _PMDataSet As IPMDataInstance
    ''' <summary>
    ''' Passed to the grid settings extender in GetMethodGrid.
    ''' </summary>
    Private _UserAccessLevel As Utilities.UserAccessLevel

    Declare Auto Function SetCursorPos Lib "User32.dll" Alias "SetCursorPos" ( _
    ByVal X As Int32, ByVal Y As Int32) As Int64
    Declare Auto Function GetCursorPos Lib "User32.dll" Alias "GetCursorPos" ( _
    ByRef lpPoint As Point) As Int64
    Declare Sub mouse_event Lib "user32" Alias "mouse_event" ( _
    ByVal dwFlags As Integer, ByVal dX As Integer, ByVal dY As Integer, _
    ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    Public Const MOUSEEVENTF_LEFTDOWN = &H2
    Public Const MOUSEEVENTF_LEFTUP = &H4
    Public Const MOUSEEVENTF_MIDDLEDOWN = &H20
    Public Const MOUSEEVENTF_MIDDLEUP = &H40
    Public Const MOUSEEVENTF_RIGHTDOWN = &H8
    Public Const MOUSEEVENTF_RIGHTUP = &H10

    Private _Control As Control


    ''' <summary>
    ''' Designer constructor. With no method row or data instances, no attribute UI is created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Builds the full control. Fields are assigned in an order the later steps depend on, then the
    ''' layout is built and existing row errors are shown. GridOnly forces the grid for method
    ''' attributes even when the method is single-record.
    ''' </summary>
    Public Sub New(ByVal MethodRow As PMDataSet.MethodRow, ByVal AttributeType As MethodDataEntryLauncher.AttributeType, ByVal AttributeDataTable As DataTable, ByVal PELTALINDataSet As IDataInstance, ByVal PMDataSet As IPMDataInstance, ByVal registrationUnitGUID As System.Guid, ByRef TableAdapter As DataTableTableAdapter, ByVal GridOnly As Boolean, ByVal userAccessLevel As Utilities.UserAccessLevel)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Stored first because the handler wiring below reads the adapter's
            ' MethodAttributeDataTable.
            _TableAdapter = TableAdapter
            ' Set before the Sort decision below and before InitializeComponents, which reads
            ' Method_SingleRecord and MethodGUID.
            Me.MethodRow = MethodRow
            _AttributeType = AttributeType
            ' Tied to the components container so it is disposed together with the control.
            _ErrorProvider = New ErrorProvider(components)
            _BindingSource = New BindingSource
            ' Every binding push or pull reports its error text to the bound control through the
            ' error provider.
            AddHandler _BindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' For method attributes, each new row created in the adapter's table runs
            ' MethodGrid_AddingNew. That handler pre-fills rolldown columns from the grid row
            ' above.
            If _AttributeType = MethodDataEntryLauncher.AttributeType.MethodAttribute Then AddHandler _TableAdapter.MethodAttributeDataTable.TableNewRow, AddressOf MethodGrid_AddingNew
            ' With an empty DataMember the binding source lists the table's rows directly.
            _BindingSource.DataSource = AttributeDataTable
            _BindingSource.DataMember = ""
            ' Multi-record methods (flag null or False) get rows ordered by the Index column in
            ' the grid. Single-record forms skip the sort.
            If _AttributeType = MethodDataEntryLauncher.AttributeType.MethodAttribute AndAlso (Me.MethodRow.IsMethod_SingleRecordNull OrElse Not Me.MethodRow.Method_SingleRecord) Then
                _BindingSource.Sort = "Index"
            End If
            ' These assignments must precede InitializeComponents. It builds views from _PMDataSet
            ' and _PELTALINDataSet and passes _registrationUnitGUID and _UserAccessLevel on to the
            ' grid and its controls.
            _registrationUnitGUID = registrationUnitGUID
            _PELTALINDataSet = PELTALINDataSet
            _PMDataSet = PMDataSet
            _UserAccessLevel = userAccessLevel
            InitializeComponents(GridOnly)
            ' Runs after the layout exists because it walks Me.Controls(0) to find the attribute
            ' controls.
            ShowErrors()

        Catch ex As Exception
            ' Construction errors are logged and not rethrown, so the caller still receives a
            ' control, possibly empty or half built.
            LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Commits pending input in a fixed order. The grid first settles its new-record row, then ends
    ''' the cell edit, and finally the binding source writes the values into the underlying DataRow.
    ''' </summary>
    Public Sub EndEdit()
        Try
            If _MethodAttributeDataGrid IsNot Nothing Then DirectCast(_MethodAttributeDataGrid, NewRecordRowDataGridView).EndAddedRecord() ' Mono: an untouched new record is dropped, not committed
            ' Pushes the editing cell's value into the bound row before the binding source closes
            ' the row edit.
            If _MethodAttributeDataGrid IsNot Nothing Then _MethodAttributeDataGrid.EndEdit()
            ' Closes the current row edit so the data table holds the values; without this the
            ' last edit can stay pending.
            _BindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub InitializeComponents(ByVal GridOnly As Boolean)

        Try
            Dim mypanel As New Panel
            mypanel.AutoScroll = True
            mypanel.Dock = DockStyle.Fill
            If Me.AttributeType = MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                Using dataview As New DataView(_PMDataSet.DataSet.MethodAttribute)
                    dataview.RowFilter = GetFilterStringByGuid(_PMDataSet.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ToString, Me.MethodGUID)
                    dataview.Sort = _PMDataSet.DataSet.MethodAttribute.MethodAtt_OrderColumn.ToString & " ASC"
                    dataview.RowStateFilter = DataViewRowState.CurrentRows
                    If dataview.Count = 0 Then Exit Sub
                    If GridOnly = True Then
                        Me.Controls.Add(Me.GetMethodGrid(dataview))
                    Else
                        If Not _MethodRow.IsMethod_SingleRecordNull AndAlso _MethodRow.Method_SingleRecord Then
                            Dim myControl As Control = Me.GetMethodSplitContainer(dataview)
                            Me.Height = myControl.Height
                            mypanel.Height = myControl.Height
                            mypanel.Controls.Add(myControl)
                            Me.Controls.Add(mypanel)
                        Else
                            Dim mysplitcontainer As New SplitContainer
                            mysplitcontainer.Dock = DockStyle.Fill
                            mysplitcontainer.Panel1.Controls.Add(mypanel)
                            mysplitcontainer.IsSplitterFixed = True
                            mysplitcontainer.Panel1Collapsed = True
                            mypanel.Visible = False
                            mysplitcontainer.Panel2.Controls.Add(Me.GetMethodGrid(dataview))
                            Me.Controls.Add(mysplitcontainer)
                        End If
                    End If

                End Using
            ElseIf Me.AttributeType = MethodDataEntryLauncher.AttributeType.SampleAttribute Then

                Using dataview As New DataView(_PMDataSet.DataSet.SampleAttribute)
                    dataview.RowFilter = GetFilterStringByGuid(_PMDataSet.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ToString, Me.MethodGUID)
                    dataview.Sort = _PMDataSet.DataSet.SampleAttribute.SampleAtt_OrderColumn.ToString & " ASC"
                    dataview.RowStateFilter = DataViewRowState.CurrentRows
                    If dataview.Count = 0 Then Exit Sub
                    Dim mysplit As Control = Me.GetSampleSplitContainer(dataview)

                    mypanel.Controls.Add(mysplit)
                    Me.Height = mysplit.Height
                    mypanel.Height = mysplit.Height
                    Me.Controls.Add(mypanel)
                End Using
            Else
                Throw New NotImplementedException("This isn't a method or sample attribute")
            End If
        Catch ex As Exception
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub MethodGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Try
            'the datagrid throws allot of equality exceptions, which we ignore
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub
    Private Sub MethodGrid_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles TableNewRow on the adapter's method attribute table. Rows.Count of the grid includes
    ''' its new-record row, so index Rows.Count - 2 is the last real data row. For example, with 3
    ''' data rows Rows.Count is 4 and values come from row index 2.
    ''' </summary>
    Private Sub MethodGrid_AddingNew(ByVal sender As Object, ByVal e As Data.DataTableNewRowEventArgs)
        Try
            ' An empty table has no previous row to copy from, so nothing is pre-filled.
            If e.Row.Table.Rows.Count > 0 Then 'add all rolldowns from the last row into the new row
                Dim acolumn As DataGridViewColumn
                For Each acolumn In Me._MethodAttributeDataGrid.Columns
                    ' Tag holds the rolldown flag set in GetMethodGrid. A column whose Tag was
                    ' never set gives CBool(Nothing) = False and is skipped. Rows.Count > 1
                    ' ensures a data row exists besides the new-record row.
                    If CBool(acolumn.Tag) AndAlso _MethodAttributeDataGrid.Rows.Count > 1 Then
                        If _MethodAttributeDataGrid.Rows(_MethodAttributeDataGrid.Rows.Count - 2).Cells(acolumn.Name).Value IsNot Nothing Then
                            ' Column Name equals the data field name (set in GetMethodGrid), so
                            ' the grid column name indexes the new DataRow directly.
                            e.Row(acolumn.Name) = _MethodAttributeDataGrid.Rows(_MethodAttributeDataGrid.Rows.Count - 2).Cells(acolumn.Name).Value
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard rules for the method grid. Each check tests the key independently, so more than one
    ''' block can run for the same key press.
    ''' </summary>
    Private Sub MethodGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try

            ' Tab on the last column by display order, with one cell selected, is swallowed so
            ' focus does not leave the row. DisplayIndex is used because users may reorder
            ' columns.
            If e.KeyCode = Keys.Tab And Not e.Shift AndAlso DirectCast(sender, DataGridView).SelectedCells.Count = 1 AndAlso DirectCast(sender, DataGridView).Columns(DirectCast(sender, DataGridView).SelectedCells(0).ColumnIndex).DisplayIndex = DirectCast(sender, DataGridView).ColumnCount - 1 Then
                e.Handled = True
            ElseIf e.KeyCode = Keys.Tab AndAlso e.Shift AndAlso DirectCast(sender, DataGridView).SelectedCells.Count = 1 AndAlso DirectCast(sender, DataGridView).Columns(DirectCast(sender, DataGridView).SelectedCells(0).ColumnIndex).DisplayIndex = 0 Then
                e.Handled = True
            End If
            ' Down on the last data row is stopped so the cursor does not enter the new-record
            ' row. With RowCount 5 (4 data rows plus the new row), row index 3 satisfies 3 + 2 =
            ' 5.
            If e.KeyCode = Keys.Down AndAlso DirectCast(sender, DataGridView).SelectedCells.Count = 1 AndAlso DirectCast(sender, DataGridView).RowCount = DirectCast(sender, DataGridView).SelectedCells(0).RowIndex + 2 Then
                e.Handled = True
            End If

            ' Delete works only when exactly one whole row is selected, as happens after a
            ' row-header click.
            If e.KeyCode = Keys.Delete AndAlso DirectCast(sender, DataGridView).SelectedRows.Count = 1 Then ' handle delete by keyboard
                ' Ends pending edits first so an uncommitted cell value or an untouched new record
                ' is settled before the row is removed.
                EndEdit()
                DirectCast(sender, DataGridView).Rows.Remove(DirectCast(sender, DataGridView).SelectedRows(0))
                e.Handled = True
            End If

            ' Ctrl+Down jumps to the last data row (RowCount - 2) in the current column. It needs
            ' a selected cell; with none, the index throws and the exception is logged.
            If e.KeyCode = Keys.Down AndAlso e.Control Then ' go to last row
                e.Handled = True
                DirectCast(sender, DataGridView).CurrentCell = DirectCast(sender, DataGridView)(DirectCast(sender, DataGridView).SelectedCells(0).ColumnIndex, DirectCast(sender, DataGridView).RowCount - 2)
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
  
    ''' <summary>
    ''' Switches edit behaviour by click target. A row-header click selects the row without opening
    ''' an editor; any other click restores the EditOnEnter mode set in GetMethodGrid.
    ''' </summary>
    Private Sub MethodGrid_MouseClick(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
            End If
            ' The hit test uses the click coordinates to tell row-header clicks from cell clicks.
            If DirectCast(Sender, DataGridView).HitTest(e.X, e.Y).Type = DataGridViewHitTestType.RowHeader Then
                DirectCast(Sender, DataGridView).EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                ' Closes any open editor so the row selection used by Delete handling is not
                ' captured by an editing cell.
                DirectCast(Sender, DataGridView).EndEdit()
            Else
                DirectCast(Sender, DataGridView).EditMode = DataGridViewEditMode.EditOnEnter
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Custom painting for pick columns in unselected cells. It draws the background, the error
    ''' icon, the border, the value text and a small button, which carries a lock image when the
    ''' attribute is limited to its list. Selected cells and all other columns use default painting.
    ''' </summary>
    Private Sub MethodGrid_CellPainting(ByVal Sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Try
            ' Header cells report index -1 and are left to default painting.
            If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
                Exit Sub
            End If
            If TypeOf DirectCast(Sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewPickColumn Then


                ' Only unselected cells are custom painted. Setting Handled stops the grid from
                ' painting over the result.
                If (e.State And DataGridViewElementStates.Selected) <> DataGridViewElementStates.Selected Then
                    e.Handled = True
                    Dim cellbounds As New Rectangle(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1) ' this is a slight alteration from the original cellbounds to force the paint of the cell as if it is not selected.
                    Dim buttonsquare As New Rectangle(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1) 'buton paint rectangle
                    e.PaintBackground(cellbounds, False)
                    e.Paint(cellbounds, DataGridViewPaintParts.ErrorIcon) ' this keeps .net from not painting cell borders on the far left hand side of the grid.

                    Using mypen As New System.Drawing.Pen(_MethodAttributeDataGrid.GridColor)
                        ' The border is drawn one pixel up and left of the cell so it lines up
                        ' with the neighbouring grid lines.
                        e.Graphics.DrawRectangle(mypen, e.CellBounds.X - 1, e.CellBounds.Y - 1, e.CellBounds.Width, e.CellBounds.Height)
                    End Using

                    ' Cells with no formatted value get only background and border, with no text
                    ' or button.
                    If e.FormattedValue IsNot Nothing Then
                        Dim formattedvalue As String = e.FormattedValue.ToString
                        Using sf As New System.Drawing.StringFormat
                            sf.LineAlignment = StringAlignment.Center
                            sf.Alignment = StringAlignment.Near
                            Using brush As New SolidBrush(e.CellStyle.ForeColor)
                                e.Graphics.DrawString(formattedvalue, e.CellStyle.Font, brush, cellbounds, sf)
                            End Using
                        End Using

                        ' Worked example for a 100x20 cell at (10,5): the button rectangle starts
                        ' as 99x19. Height above 5 becomes 17 with Y moved to 6.
                        If buttonsquare.Height > 5 Then
                            buttonsquare.Height = buttonsquare.Height - 2
                            buttonsquare.Y = buttonsquare.Y + 1
                        End If
                        ' Width above 40 places the button at X = 10 + (100 - 40) = 70, 22 pixels
                        ' wide. Narrower cells keep a button the width of the whole cell.
                        If buttonsquare.Width > 40 Then
                            buttonsquare.X = buttonsquare.X + (e.CellBounds.Width - 40)
                            buttonsquare.Width = 22
                        End If


                        ' The column's stored attribute GUID finds its method attribute row, whose
                        ' LimitToList flag picks the lock image.
                        Dim myrow As PMDataSet.MethodAttributeRow = _PMDataSet.DataSet.MethodAttribute.FindByMethodAtt_GUID(DirectCast(DirectCast(Sender, DataGridView).Columns(e.ColumnIndex), DataGridViewPickColumn).ColumnMethodAttribute_GUID)
                        If myrow.MethodAtt_LimitToList Then
                            ButtonRenderer.DrawButton(e.Graphics, buttonsquare, My.Resources.Lock, buttonsquare, False, System.Windows.Forms.VisualStyles.PushButtonState.Normal)
                        Else
                            ButtonRenderer.DrawButton(e.Graphics, buttonsquare, System.Windows.Forms.VisualStyles.PushButtonState.Normal)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try


    End Sub
    ''' <summary>
    ''' Builds a tooltip from the attribute's data type name and unit name, with the description
    ''' added as a third line when it is not null. Missing related lookup rows raise an exception
    ''' that is logged, and the result is then Nothing.
    ''' </summary>
    Private Shared Function GetToolTipText(ByVal SampleAttributeDataRow As PMDataSet.SampleAttributeRow) As String ' returns tooltiptext for attributes
        Try
            If Not SampleAttributeDataRow.IsSampleAtt_DescriptionNull Then
                Return ("Data Type: " & SampleAttributeDataRow.LU_DataTypeRow.LU_DataType_Name & vbCrLf & "Unit: " & SampleAttributeDataRow.LU_UnitRow.LU_Unit_Name & vbCrLf & "Description: " & SampleAttributeDataRow.SampleAtt_Description)
            Else
                Return ("Data Type: " & SampleAttributeDataRow.LU_DataTypeRow.LU_DataType_Name & vbCrLf & "Unit: " & SampleAttributeDataRow.LU_UnitRow.LU_Unit_Name)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same tooltip layout for method attribute rows, used by grid columns and by GetAttributeBox.
    ''' </summary>
    Private Shared Function GetToolTipText(ByVal MethodAttributeDataRow As PMDataSet.MethodAttributeRow) As String 'returns tooltiptext for attributes
        Try
            If Not MethodAttributeDataRow.IsMethodAtt_DescriptionNull Then
                Return ("Data Type: " & MethodAttributeDataRow.LU_DataTypeRow.LU_DataType_Name & vbCrLf & "Unit: " & MethodAttributeDataRow.LU_UnitRow.LU_Unit_Name & vbCrLf & "Description: " & MethodAttributeDataRow.MethodAtt_Description)
            Else
                Return ("Data Type: " & MethodAttributeDataRow.LU_DataTypeRow.LU_DataType_Name & vbCrLf & "Unit: " & MethodAttributeDataRow.LU_UnitRow.LU_Unit_Name)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Clears the selection when focus leaves the grid. Pick cells then fall back to the custom
    ''' unselected painting in MethodGrid_CellPainting.
    ''' </summary>
    Private Sub methodgrid_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            DirectCast(sender, DataGridView).ClearSelection()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the pick editor's drop-down as soon as its editing control appears, so the choice list
    ''' shows without a second click.
    ''' </summary>
    Private Sub MethodGrid_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        Try
            If TypeOf e.Control Is DataGridViewPickEditingControl Then
                DirectCast(e.Control, DataGridViewPickEditingControl).SubControl.OpenDropDownOnOpen()
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub methodgrid_rowheadermouseclick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub ContextMenuPopUp(ByVal sender As Object, ByVal e As EventArgs)
        Try
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the method grid bound to _BindingSource, with one column per attribute row in the
    ''' view's ascending order. Attributes with code rows become pick columns; the rest are chosen
    ''' by data type GUID, and an unknown GUID adds no column. Column Name and DataPropertyName are
    ''' both the field name, which MethodGrid_AddingNew relies on. The finished grid is kept in
    ''' _MethodAttributeDataGrid.
    ''' </summary>
    Private Function GetMethodGrid(ByVal f_dataview As DataView) As Control
        ' The subclass below adds the Down and Enter key rules and the data-error handling.
        Dim x As New DataGridViewWithModifiedControlStructures
        ' Without a PELTALIN data instance there is no extender, and the grid keeps the layout
        ' built here.
        Dim myextender As ClassLibrary.Utils.DataGridViewExtender = Nothing
        ' The extender gets user, connection and saved grid settings. Its events stay suspended
        ' while columns are added and its settings are applied only after every column exists.
        If _PELTALINDataSet IsNot Nothing Then
            myextender = New ClassLibrary.Utils.DataGridViewExtender(x, _PELTALINDataSet.UserID, _PELTALINDataSet.ConnectionString, _PELTALINDataSet.DataSet.DataGridViewSettings, _UserAccessLevel, _PMDataSet, _PELTALINDataSet)
            myextender.SuspendEvents = True
        End If
        x.AllowUserToOrderColumns = True ' this may have caused me allot of grief


        Try
            x.Dock = DockStyle.Fill
            ' Only the attribute columns built below appear, not every column of the bound table.
            x.AutoGenerateColumns = False
            x.AllowUserToResizeRows = False
            ' Row-header selection lets a single whole row be selected, which the Delete key
            ' handling requires.
            x.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            x.DataSource = _BindingSource
            ' At most one row or cell selection, matching the single-item checks in the key
            ' handlers.
            x.MultiSelect = False
            x.EditMode = DataGridViewEditMode.EditOnEnter

            'wire up events here
            AddHandler x.EditingControlShowing, AddressOf MethodGrid_EditingControlShowing
            ' Handlers are attached in code because the grid is created at runtime.
            AddHandler x.KeyDown, AddressOf MethodGrid_KeyDown
            AddHandler x.MouseClick, AddressOf MethodGrid_MouseClick
            AddHandler x.CellPainting, AddressOf MethodGrid_CellPainting
            AddHandler x.Leave, AddressOf methodgrid_Leave
            AddHandler x.RowHeaderMouseClick, AddressOf methodgrid_rowheadermouseclick

            For Each adrv As DataRowView In f_dataview
                Dim arow As PMDataSet.MethodAttributeRow = adrv.Row

                ' Code rows take precedence over the data type, so any attribute with codes
                ' becomes a pick list; Continue For skips the data type switch.
                If arow.GetMethodAttributeCodeRows.Length > 0 Then ' make a combo grid 

                    ' Codes for this attribute only, ordered by their order column and then by
                    ' code, counting current rows.
                    Dim acodeview As New DataView(_PMDataSet.DataSet.MethodAttributeCode, GetFilterStringByGuid(_PMDataSet.DataSet.MethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn.ColumnName, arow.MethodAtt_GUID), _PMDataSet.DataSet.MethodAttributeCode.MethodAttributeCode_OrderColumn.ColumnName & " ASC, " & _PMDataSet.DataSet.MethodAttributeCode.MethodAttributeCode_CodeColumn.ColumnName & " ASC", DataViewRowState.CurrentRows)

                    ' Shows the code text and stores the code value in the bound field.
                    Dim tb As New DataGridViewPickColumn(acodeview, _PMDataSet.DataSet.MethodAttributeCode.MethodAttributeCode_TextColumn.ColumnName, _PMDataSet.DataSet.MethodAttributeCode.MethodAttributeCode_CodeColumn.ColumnName)

                    If Not arow.IsMethodAtt_CaptionNull Then
                        tb.HeaderText = arow.MethodAtt_Caption
                    Else
                        tb.HeaderText = "null"
                    End If
                    tb.ToolTipText = GetToolTipText(arow)
                    ' CellPainting uses this GUID to look up LimitToList for the lock button.
                    tb.ColumnMethodAttribute_GUID = arow.MethodAtt_GUID
                    tb.ColumnMethodAttribute_Table = arow.Table
                    tb.Name = arow.MethodAtt_FieldName
                    tb.DataPropertyName = arow.MethodAtt_FieldName
                    tb.SortMode = DataGridViewColumnSortMode.Automatic


                    x.Columns.Add(tb)
                    ' Tag carries the rolldown flag read by MethodGrid_AddingNew.
                    If arow.MethodAtt_Rolldown Then
                        tb.Tag = True
                    Else
                        tb.Tag = False
                    End If


                    Continue For
                End If

                ' Each case builds a column for one data type and ends with Continue For. GUIDs
                ' not listed produce no column.
                Select Case arow.MethodAtt_DataType_GUID
                    Case New System.Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'free text datatype guid

                        Dim z As New DataGridViewTextBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)


                        ' Attributes with a calculation are read-only and grey because their value
                        ' is not typed in.
                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If

                        Continue For
                    Case New System.Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'local species datatype guid


                        ' Without a PELTALIN data instance no column is created for a local species
                        ' attribute.
                        If _PELTALINDataSet IsNot Nothing Then
                            ' Species are limited to the current registration unit and ordered by
                            ' symbol. The column shows the symbol and stores the species GUID.
                            Dim dv As New DataView(_PELTALINDataSet.DataSet.LocalSpecies, GetFilterStringByGuid(_PELTALINDataSet.DataSet.LocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn.ColumnName, _registrationUnitGUID), _PELTALINDataSet.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName & " ASC", DataViewRowState.CurrentRows)
                            Dim speciescombo As New DataGridViewPickColumn(dv, _PELTALINDataSet.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName, _PELTALINDataSet.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName)

                            If Not arow.IsMethodAtt_CaptionNull Then
                                speciescombo.HeaderText = arow.MethodAtt_Caption
                            Else
                                speciescombo.HeaderText = "null"
                            End If
                            speciescombo.Name = arow.MethodAtt_FieldName
                            speciescombo.DataPropertyName = arow.MethodAtt_FieldName
                            speciescombo.ColumnMethodAttribute_GUID = arow.MethodAtt_GUID
                            speciescombo.ColumnMethodAttribute_Table = arow.Table
                            speciescombo.ToolTipText = GetToolTipText(arow)
                            speciescombo.SortMode = DataGridViewColumnSortMode.Automatic


                            x.Columns.Add(speciescombo)

                            If Not arow.IsMethodAtt_CalculationNull Then
                                speciescombo.ReadOnly = True
                                speciescombo.DefaultCellStyle.BackColor = Color.LightGray
                            End If

                            If arow.MethodAtt_Rolldown Then
                                speciescombo.Tag = True
                            Else
                                speciescombo.Tag = False
                            End If

                        End If

                        Continue For
                    ' Boolean values are picked from a combo of ComboItem entries instead of a
                    ' check box.
                    Case New System.Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'boolean datatype guid
                        Dim yesnobox As New DataGridViewComboBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            yesnobox.HeaderText = arow.MethodAtt_Caption
                        Else
                            yesnobox.HeaderText = "null"
                        End If

                        yesnobox.Name = arow.MethodAtt_FieldName
                        yesnobox.ToolTipText = GetToolTipText(arow)
                        yesnobox.DataPropertyName = arow.MethodAtt_FieldName
                        ' Value and Text name the ComboItem properties, so the stored value is the
                        ' Boolean and the shown text is the label.
                        yesnobox.ValueMember = "Value"
                        yesnobox.DisplayMember = "Text"
                        yesnobox.Items.Clear()
                        yesnobox.Items.Add(New ComboItem(True, "Yes"))
                        yesnobox.Items.Add(New ComboItem(False, "No"))
                        If arow.MethodAtt_AllowNull Then yesnobox.Items.Add(New ComboItem(False, "Null"))
                        yesnobox.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        yesnobox.Resizable = DataGridViewTriState.False
                        yesnobox.SortMode = DataGridViewColumnSortMode.Automatic
                        ' Declares the cell value as Boolean so bound values match the item
                        ' values.
                        yesnobox.ValueType = GetType(Boolean)

                        x.Columns.Add(yesnobox)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            yesnobox.ReadOnly = True
                            yesnobox.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            yesnobox.Tag = True
                        Else
                            yesnobox.Tag = False
                        End If

                        Continue For
                    Case New System.Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") 'integer datatype guid 

                        Dim z As New DataGridViewTextBoxColumn


                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If

                        Continue For
                    ' This column is bound but hidden and read-only, and its Tag is left unset, so
                    ' it is never rolled down.
                    Case New System.Guid("6d218207-f099-4061-b051-6e30108f0e70") 'registrationunit guid

                        Dim z As New DataGridViewTextBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)

                        z.ReadOnly = True
                        z.Visible = False
                        ' The narrowest width allowed (Mono refuses a width below MinimumWidth).
                        z.Width = z.MinimumWidth

                        Continue For
                    ' Date/time values use the calendar column type.
                    Case New System.Guid("d3bfeb32-f487-4912-a02c-700afe579f45") 'date\time guid 
                        Dim z As New CalendarColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If

                        Continue For

                    Case New System.Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'decimal guid

                        Dim z As New DataGridViewTextBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If

                        Continue For
                    Case New System.Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") 'time guid

                        Dim z As New DataGridViewTextBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic


                        x.Columns.Add(z)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If


                        Continue For
                    Case New System.Guid("c9bfcc8a-a245-433d-9476-dc1a67843197") 'double guid

                        Dim z As New DataGridViewTextBoxColumn

                        If Not arow.IsMethodAtt_CaptionNull Then
                            z.HeaderText = arow.MethodAtt_Caption
                        Else
                            z.HeaderText = "null"
                        End If

                        z.Name = arow.MethodAtt_FieldName
                        z.DataPropertyName = arow.MethodAtt_FieldName
                        z.ToolTipText = GetToolTipText(arow)
                        z.SortMode = DataGridViewColumnSortMode.Automatic

                        x.Columns.Add(z)

                        If Not arow.IsMethodAtt_CalculationNull Then
                            z.ReadOnly = True
                            z.DefaultCellStyle.BackColor = Color.LightGray
                        End If

                        If arow.MethodAtt_Rolldown Then
                            z.Tag = True
                        Else
                            z.Tag = False
                        End If


                        Continue For
                End Select
            Next

            ' Settings are applied only after all columns exist, then events resume.
            If myextender IsNot Nothing Then
                myextender.applySettings()
                myextender.SuspendEvents = False
            End If

            ' Stored for EndEdit, AddingNew, CellPainting and the MethodAttributeDataGridView
            ' property.
            Me._MethodAttributeDataGrid = x
            Return (x)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            ' On failure Nothing is returned and the caller adds no usable grid.
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Instance shortcut that forwards this control's data instances, attribute type, binding
    ''' source and registration unit to the full overload.
    ''' </summary>
    Private Function GetAttributeBox(ByVal AttributeRow As DataRow, Optional ByRef myAttributeTableAdapter As DataTableTableAdapter = Nothing) As AbstractAttributeControl

        Try

            Return GetAttributeBox(AttributeRow, _PMDataSet, _PELTALINDataSet, _AttributeType, _BindingSource, _registrationUnitGUID, myAttributeTableAdapter)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shared entry that takes the protocol data instance from Datainstance.ProtocolDataInstance. A
    ''' Nothing Datainstance therefore fails here and returns Nothing after logging.
    ''' </summary>
    Public Shared Function GetAttributeBox(ByVal AttributeRow As DataRow, ByRef Datainstance As IDataInstance, ByVal AttributeType As MethodDataEntryLauncher.AttributeType, ByVal BindingSource As BindingSource, ByVal RegistrationUnitGuid As System.Guid, Optional ByRef myAttributeTableAdapter As DataTableTableAdapter = Nothing) As AbstractAttributeControl

        '''  <param name="RegistrationUnitGuid">This parameter only matters for local species.  Unfortunately, the GetAttributeBox function has gotten so big that it needs this in order for the use of PELTALINDataInstance.DataSet to be properly removed - since creating a method launch sets the userguid on the fly</param>
        '''  <remarks>It seems there are two purposes of this function: one is to be called by the launcher, and one is to be called in testing environments.</remarks>

        Try
            Return GetAttributeBox(AttributeRow, Datainstance.ProtocolDataInstance, Datainstance, AttributeType, BindingSource, RegistrationUnitGuid, myAttributeTableAdapter)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one attribute control. It reads name, caption, calculation, data type, GUID, tooltip
    ''' and LimitToList from the typed row, then chooses in order: a code combo if code rows exist,
    ''' a calculation control if a calculation is set, otherwise a control by data type GUID.
    ''' Unknown types return Nothing.
    ''' </summary>
    Public Shared Function GetAttributeBox(ByVal AttributeRow As DataRow, ByVal PMDatainstance As IPMDataInstance, ByRef Datainstance As IDataInstance, ByVal AttributeType As MethodDataEntryLauncher.AttributeType, ByVal BindingSource As BindingSource, ByVal RegistrationUnitGuid As System.Guid, Optional ByRef myAttributeTableAdapter As DataTableTableAdapter = Nothing) As AbstractAttributeControl
        Try
            Dim AttributeDataTable As DataTable
            Dim AttributeFieldName As String
            Dim AttributeCaption As String
            Dim AttributeCalculation As String
            Dim DataTypeGuid As System.Guid
            Dim myAttributeGuid As System.Guid
            Dim myTooltipText As String
            Dim LimitToList As Boolean

            ' Automatic resolves from the row's runtime type, so callers may pass either kind of
            ' row.
            If AttributeType = MethodDataEntryLauncher.AttributeType.Automatic Then AttributeType = If(TypeOf AttributeRow Is PMDataSet.MethodAttributeRow, MethodDataEntryLauncher.AttributeType.MethodAttribute, MethodDataEntryLauncher.AttributeType.SampleAttribute)
            ' The branches copy the typed row's values into locals so the rest of the function
            ' does not depend on the attribute kind.
            If AttributeType = MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                AttributeDataTable = PMDatainstance.DataSet.MethodAttribute
                AttributeFieldName = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_FieldName.ToString
                If Not DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).IsMethodAtt_CaptionNull Then
                    AttributeCaption = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_Caption.ToString
                Else
                    AttributeCaption = "null"
                End If
                ' A null calculation leaves AttributeCalculation as Nothing, which the calculation
                ' check below treats as none.
                If Not DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).IsMethodAtt_CalculationNull Then AttributeCalculation = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_Calculation
                DataTypeGuid = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_DataType_GUID
                myAttributeGuid = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_GUID
                myTooltipText = GetToolTipText(DirectCast(AttributeRow, PMDataSet.MethodAttributeRow))
                LimitToList = DirectCast(AttributeRow, PMDataSet.MethodAttributeRow).MethodAtt_LimitToList
            Else
                AttributeDataTable = PMDatainstance.DataSet.SampleAttribute
                AttributeFieldName = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_FieldName.ToString
                If Not DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).IsSampleAtt_CaptionNull Then
                    AttributeCaption = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_Caption.ToString
                Else
                    AttributeCaption = "null"
                End If
                If Not DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).IsSampleAtt_CalculationNull Then AttributeCalculation = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_Calculation
                DataTypeGuid = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_DataType_GUID
                myAttributeGuid = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_GUID
                myTooltipText = GetToolTipText(DirectCast(AttributeRow, PMDataSet.SampleAttributeRow))
                LimitToList = DirectCast(AttributeRow, PMDataSet.SampleAttributeRow).SampleAtt_LimitToList
            End If

            Dim mycodebox As AbstractAttributeControl = Nothing
            Dim datalength As Integer = 0

            If AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                ' Child rows come through the named relations; their count decides whether a code
                ' box is built.
                datalength = AttributeRow.GetChildRows("MethodAttribute_MethodAttributeCode_FK1").Length
            ElseIf AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute Then
                datalength = AttributeRow.GetChildRows("SampleAttribute_SampleAttributeCode_FK1").Length
            End If

            If datalength > 0 Then 'make an attribute code box

                Dim myView As New DataView
                With myView
                    If AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                        .Table = PMDatainstance.DataSet.MethodAttributeCode
                        .RowFilter = GetFilterStringByGuid(PMDatainstance.DataSet.MethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn.ColumnName, myAttributeGuid)
                        .Sort = PMDatainstance.DataSet.MethodAttributeCode.MethodAttributeCode_OrderColumn.ColumnName & " ASC, " & PMDatainstance.DataSet.MethodAttributeCode.MethodAttributeCode_CodeColumn.ColumnName & " ASC"
                    ElseIf AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute Then
                        .Table = PMDatainstance.DataSet.SampleAttributeCode
                        .RowFilter = GetFilterStringByGuid(PMDatainstance.DataSet.SampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn.ColumnName, myAttributeGuid)
                        .Sort = PMDatainstance.DataSet.SampleAttributeCode.SampleAttributeCode_OrderColumn.ColumnName & " ASC, " & PMDatainstance.DataSet.SampleAttributeCode.SampleAttributeCode_CodeColumn.ColumnName & " ASC"
                    End If
                End With

                ' Both classes are cast to ComboGridAttributeControl just below, so the
                ' not-limited variant must derive from it or the cast throws.
                If Not LimitToList Then ' if limit to list = false then pass in a notlimittolist attributecontrol
                    mycodebox = New ComboGridNotLimitToListAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)
                Else
                    mycodebox = New ComboGridAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable) 'pass in the currency manager bound to attributedatatable
                End If

                ' The view supplies the choices: code text is displayed and the code value is
                ' stored.
                With DirectCast(mycodebox, ComboGridAttributeControl)
                    .DataSource = myView
                    .ToolTipText = myTooltipText
                    If AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                        .DisplayMember = PMDatainstance.DataSet.MethodAttributeCode.MethodAttributeCode_TextColumn.ColumnName
                        .ValueMember = PMDatainstance.DataSet.MethodAttributeCode.MethodAttributeCode_CodeColumn.ColumnName
                    ElseIf AttributeType = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute Then
                        .DisplayMember = PMDatainstance.DataSet.SampleAttributeCode.SampleAttributeCode_TextColumn.ColumnName
                        .ValueMember = PMDatainstance.DataSet.SampleAttributeCode.SampleAttributeCode_CodeColumn.ColumnName
                    End If
                End With

            Else

                ' Calculations are checked only when no code rows exist, and they return early
                ' with their own dock, tab stop and tooltip.
                If Not AttributeCalculation Is Nothing AndAlso AttributeCalculation.Length > 0 Then
                    'make a calculation control!!!
                    If myAttributeTableAdapter Is Nothing Then
                        ' The exception is caught below and logged, so the result is Nothing.
                        Throw New Exception("Calculations require table adapters to be passed into this function")
                    Else
                        mycodebox = New CalculationAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, AttributeCalculation, myAttributeGuid, AttributeDataTable, myAttributeTableAdapter)
                        mycodebox.Dock = DockStyle.Top
                        mycodebox.TabStop = False
                        mycodebox.ToolTipText = myTooltipText
                        Return mycodebox
                    End If
                End If

                ' Free text, decimal and double attributes share the text box control; integer and
                ' time share the masked text box.
                Select Case DataTypeGuid

                    Case New System.Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'free text datatype guid
                        mycodebox = New TextBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'local species datatype guid

                        ' Without a PELTALIN data instance no field is built for a local species
                        ' attribute.
                        If Datainstance IsNot Nothing Then

                            Dim dv As New DataView
                            With dv
                                .Table = Datainstance.DataSet.LocalSpecies
                                .RowFilter = GetFilterStringByGuid(Datainstance.DataSet.LocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn.ColumnName, RegistrationUnitGuid)
                                .Sort = Datainstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName & " ASC"
                            End With

                            ' Local species use the limited combo with a registration-unit
                            ' filtered view, symbol shown and GUID stored.
                            mycodebox = New ComboGridAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)

                            mycodebox.ToolTipText = myTooltipText
                            With DirectCast(mycodebox, ComboGridAttributeControl)
                                .DataSource = dv
                                .DisplayMember = Datainstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName
                                .ValueMember = Datainstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName
                            End With

                        End If

                    Case New System.Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'boolean datatype guid
                        mycodebox = New CheckBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") 'integer datatype guid 
                        mycodebox = New MaskedTextBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("d3bfeb32-f487-4912-a02c-700afe579f45") 'date\time guid 
                        mycodebox = New DateTimePickerAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'decimal guid
                        mycodebox = New TextBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") 'time guid
                        mycodebox = New MaskedTextBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                    Case New System.Guid("c9bfcc8a-a245-433d-9476-dc1a67843197") 'double guid
                        mycodebox = New TextBoxAttributeControl(BindingSource, AttributeFieldName, AttributeCaption, myAttributeGuid, AttributeDataTable)


                End Select
            End If


            ' Applies the tooltip and top docking to whichever control was built.
            If Not mycodebox Is Nothing Then
                mycodebox.ToolTipText = myTooltipText
                mycodebox.Dock = DockStyle.Top
            End If

            Return mycodebox
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stacks method attribute controls inside Panel2 and sizes the container to them. For a view
    ''' ordered A, B, C the loop adds C, B, A. Docked-top controls are laid out from the last in the
    ''' collection, so A ends on top. The tab index loop then gives C the highest value and A the
    ''' lowest, so tabbing runs A, B, C from top to bottom.
    ''' </summary>
    Private Function GetMethodSplitContainer(ByVal f_dataview As DataView) As Control

        Dim mysplit As New SplitContainer

        Try
            mysplit.Dock = DockStyle.Top
            mysplit.TabStop = False
            ' Height starts at 1 and only grows to the largest child Bottom in the loop below.
            mysplit.Height = 1
            Dim i As Integer = f_dataview.Count

            While (i > 0)
                i = i - 1
                Dim AttributeRow As PMDataSet.MethodAttributeRow = f_dataview.Item(i).Row
                Dim MyControl As Control = Me.GetAttributeBox(AttributeRow, _TableAdapter)

                If Not MyControl Is Nothing Then
                    MyControl.Dock = DockStyle.Top
                    MyControl.BringToFront()
                    mysplit.Panel2.Controls.Add(MyControl)
                End If

            End While
            ' Descending tab indexes from Integer.MaxValue reverse the collection order to match
            ' the visual order.
            Dim myTabIndex As Integer = Integer.MaxValue
            For Each MyControl As Control In mysplit.Panel2.Controls
                If MyControl.Bottom > mysplit.Height Then
                    mysplit.Height = MyControl.Bottom
                End If
                MyControl.TabIndex = myTabIndex
                myTabIndex = myTabIndex - 1
            Next

            Return mysplit
        Catch myex As Exception
            LogExceptionInFunction(myex, False)
            Return Nothing

        End Try

    End Function
    ''' <summary>
    ''' Sample version of the stack. A descending sort makes the forward loop add controls
    ''' last-first, reaching the same top-to-bottom and tab order as the reverse loop in
    ''' GetMethodSplitContainer.
    ''' </summary>
    Private Function GetSampleSplitContainer(ByVal f_dataview As DataView) As Control

        Dim mysplit As New SplitContainer

        Try
            f_dataview.Sort = _PMDataSet.DataSet.SampleAttribute.SampleAtt_OrderColumn.ToString & " DESC" 'this forces the controls to be added to the design form tab order properly.
            mysplit.Dock = DockStyle.Top
            mysplit.TabStop = False
            mysplit.Height = 1
            For Each arow As DataRowView In f_dataview
                Dim MyControl As Control = Me.GetAttributeBox(arow.Row, _TableAdapter)
                mysplit.Panel2.Controls.Add(MyControl)

                If Not MyControl Is Nothing Then
                    MyControl.Dock = DockStyle.Top

                End If
            Next
            ' Same height growth and descending tab index assignment as the method stack.
            Dim myTabIndex As Integer = Integer.MaxValue
            For Each MyControl As Control In mysplit.Panel2.Controls
                If MyControl.Bottom > mysplit.Height Then
                    mysplit.Height = MyControl.Bottom
                End If
                MyControl.TabIndex = myTabIndex
                myTabIndex = myTabIndex - 1
            Next

            Return mysplit

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        Finally
            ' Runs even on failure, so the caller's view is left in ascending order.
            f_dataview.Sort = _PMDataSet.DataSet.SampleAttribute.SampleAtt_OrderColumn.ToString & " ASC" ' force the sort back
        End Try
    End Function

    ''' <summary>
    ''' Copies column errors from the current row onto the matching sample attribute controls. It
    ''' walks the layout InitializeComponents builds for samples: a panel whose first child is the
    ''' split container holding the controls.
    ''' </summary>
    Private Sub ShowErrors()
        'get any errors from the bindingsource stick them in the datasets
        Try
            ' With no current row, or a current item that is not a DataRowView, nothing is marked.
            If _BindingSource.Current IsNot Nothing AndAlso TypeOf _BindingSource.Current Is DataRowView Then
                Dim errors As DataColumn() = DirectCast(_BindingSource.Current, DataRowView).Row.GetColumnsInError
                Dim ithError As Integer = 0
                While ithError < errors.Length
                    Dim myerrorcolumn As DataColumn = errors(ithError)
                    If _AttributeType = MethodDataEntryLauncher.AttributeType.SampleAttribute Then
                        For Each attributecontrol As AbstractAttributeControl In DirectCast(DirectCast(Me.Controls(0), Panel).Controls(0), SplitContainer).Panel2.Controls
                            ' Matches a control to an error column by its field name, then puts
                            ' the row's error text on the inner bound control.
                            If attributecontrol.SetFieldName = myerrorcolumn.ColumnName Then
                                _ErrorProvider.SetError(attributecontrol.BoundControl, DirectCast(_BindingSource.Current, DataRowView).Row.GetColumnError(myerrorcolumn))
                            End If
                        Next
                    ElseIf _AttributeType = MethodDataEntryLauncher.AttributeType.MethodAttribute Then
                        If TypeOf Me.Controls(0) Is SplitContainer Then
                        End If
                    End If
                    ithError = ithError + 1
                End While
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the binding result on the bound control. An empty ErrorText clears any earlier error
    ''' mark.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            _ErrorProvider.SetError(e.Binding.Control, e.ErrorText)


        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Value and text pair used as items of the boolean combo column in GetMethodGrid.
    ''' </summary>
    Private Class ComboItem
        Sub New(ByVal Value As Boolean, ByVal Text As String)
            myValue = Value
            myText = Text
        End Sub
        Private myValue As Boolean
        Private myText As String
        Public Property Value() As Boolean
            Get
                Return myValue
            End Get
            Set(ByVal value As Boolean)
                myValue = value
            End Set
        End Property
        Public Property Text() As String
            Get
                Return myText
            End Get
            Set(ByVal value As String)
                myText = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Changing this after construction does not rebuild the layout; the value is read when
    ''' building and showing errors.
    ''' </summary>
    <System.ComponentModel.Category("DataSpecific")> _
    Public Property AttributeType() As MethodDataEntryLauncher.AttributeType
        Get
            Try
                Return _AttributeType
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return Nothing
            End Try
        End Get
        Set(ByVal value As MethodDataEntryLauncher.AttributeType)
            Try
                _AttributeType = value
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Setting this later does not rebuild the controls; it only changes what MethodGUID reports.
    ''' </summary>
    <System.ComponentModel.Category("DataSpecific")> _
    Public Property MethodRow() As PMDataSet.MethodRow
        Get
            Try
                Return _MethodRow
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return Nothing
            End Try
        End Get
        Set(ByVal value As PMDataSet.MethodRow)
            Try
                _MethodRow = value
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns Guid.Empty when no method row is set, since Nothing for a Guid is its empty value.
    ''' </summary>
    Public ReadOnly Property MethodGUID() As System.Guid 'gets the method guid.
        Get
            Try
                If MethodRow Is Nothing Then
                    Return Nothing
                End If
                Return MethodRow.Method_GUID
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless the grid layout was built by GetMethodGrid.
    ''' </summary>
    Public ReadOnly Property MethodAttributeDataGridView() As DataGridView
        Get
            Try
                Return _MethodAttributeDataGrid

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Grid used for method attributes. It adds command key rules and replaces default data error
    ''' handling.
    ''' </summary>
    Public Class DataGridViewWithModifiedControlStructures
        Inherits NewRecordRowDataGridView ' Mono: its row for new records otherwise stores an empty record

        ''' <summary>
        ''' Returning True consumes the key. Returning False (with no current cell) leaves it
        ''' unhandled, and the remaining keys go to the base class.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
            'this override likes to throw equality exceptions.  I am thinkg this is the guid firing the autocomplete.
            Try
                If CurrentCell Is Nothing Then
                    Return False
                End If


                ' RowCount includes the new-record row, so RowCount - 2 is the last data row; with
                ' RowCount 6, Down on row 4 is consumed.
                If keyData = Keys.Down AndAlso CurrentCell.RowIndex = Me.RowCount - 2 Then 'don't let the down key go past the last row.
                    Return True
                ElseIf keyData = Keys.Enter AndAlso Me.SelectedCells.Count = 1 Then ' special enter handling here to stop the row from sliding out from under your cursor when you press enter
                    Dim myoriginalcolumn As Integer = 0
                    Dim myoriginaldisplayindex As Integer = Columns.Count - 1

                    ' Finds the visible column with the lowest DisplayIndex. For display indexes
                    ' 2, 0, 3, 1 on columns 0 to 3 with column 1 hidden, the pick moves to column
                    ' 0 and then to column 3.
                    For x As Integer = 0 To Columns.Count - 1
                        If Columns(x).Visible AndAlso Columns(x).DisplayIndex < myoriginaldisplayindex Then
                            myoriginalcolumn = x
                            myoriginaldisplayindex = Columns(x).DisplayIndex
                        End If
                    Next
                    ' Moves only when a next row exists and its target cell is visible; Enter is
                    ' consumed either way.
                    If Me.SelectedCells(0).RowIndex < RowCount - 1 AndAlso Me(myoriginalcolumn, SelectedCells(0).RowIndex + 1).Visible Then
                        Me.CurrentCell = Me(myoriginalcolumn, SelectedCells(0).RowIndex + 1)
                    End If
                    Return True
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

        End Function

        ''' <summary>
        ''' Handling DataError stops the grid's default error dialog; the bad cell value is replaced
        ''' instead.
        ''' </summary>
        Private Sub DataGridViewWithModifiedControlStructures_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Me.DataError
            Try
                ' the bindingsource messes with guid comboboxes.  if datamember = "" in the binding source then all of our datamembers are set to ""
                ' and thus datagridview thinks that the combobox value should be set to string.empty.  We hack out our own errors
                If Not CurrentCell Is Nothing Then
                    ' GUID-typed columns reset to Guid.Empty and string columns to String.Empty;
                    ' other value types are left unchanged.
                    If CurrentCell.OwningColumn.ValueType Is GetType(Guid) Then
                        CurrentCell.Value = Guid.Empty
                    ElseIf CurrentCell.OwningColumn.ValueType Is GetType(String) Then
                        CurrentCell.Value = String.Empty
                    End If
                End If


            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

        End Sub
    End Class


End Class

End Namespace
