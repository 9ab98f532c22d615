' Lets users choose which DataGridView columns are shown, freeze columns, sort by an Index column,
' and keep each column's order, width, visibility and frozen state in a DataGridViewSettings table
' keyed by table_name and column_name. Grid events copy the live layout into that table through
' StoreTempSettings, and applySettings pushes stored rows back onto the grid. The shared
' SuspendEvents flag keeps these two directions from triggering each other. The table name is
' resolved lazily, and rows stored under an older method-based name are moved to the current name
' before they are applied. Clicking the grid's top-left cell opens a popup whose checked list
' locks columns that started hidden or that the protocol's method attributes mark as not nullable.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule
Imports System.Reflection

Namespace Utils

#Region " DataGridView Extender Class "

''' <summary>
''' An instance built with a Nothing settings table stays inert, because every handler and public
''' method returns early when mSettingsTable is Nothing.
''' </summary>
Public Class DataGridViewExtender
  Private mDataGridView As DataGridView = Nothing
  ''' <summary>
  ''' Filled by walking the grid's Columns in order, so item i is column i;
  ''' mCheckedListBox_ItemCheck relies on this when it indexes Columns by e.Index.
  ''' </summary>
  Private mCheckedListBox As CheckedListBox
  ''' <summary>
  ''' Shared settings table passed in by the caller; rows for this grid are those whose table_name
  ''' equals mTableName.
  ''' </summary>
  Private mSettingsTable As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsDataTable
  Private mPopup As ToolStripDropDown
  Private mUserName As String
  Private mConnectionString As String
  ''' <summary>
  ''' One slot per column position, holding the header text of columns that were hidden at
  ''' construction; slots for visible columns stay Nothing.
  ''' </summary>
  Private HiddenColumnName() As String
  ''' <summary>
  ''' While True, the column and binding handlers return at once; code that sets it saves and
  ''' restores the prior value so nested calls do not switch handling back on early.
  ''' </summary>
  Public SuspendEvents As Boolean
  Private ProtocolInstance As ProtocolManagerDataAccess.IPMDataInstance
  Private DataInstance As PELTALINDataAccess.IDataInstance
  ''' <summary>
  ''' Value of table_name for this grid's settings rows, resolved on first need by
  ''' SetTableAndSettingsTableNames.
  ''' </summary>
  Private mTableName As String
  ''' <summary>
  ''' Name under which older settings rows may still be stored; ReconcileDataGridViewSettings moves
  ''' those rows to mTableName and then makes the two names equal.
  ''' </summary>
  Private mDataGridViewSettingsName As String
  Private mAllowIndexColumn As Boolean = False
  ''' <summary>
  ''' Height cap in pixels for the column chooser list; Width below is applied to the list each time
  ''' it is shown.
  ''' </summary>
  Public MaxHeight As Integer = 300
  Public Width As Integer = 200
  Public HasChanges As Boolean = False

  ''' <summary>
  ''' The getter returns Nothing until a settings table is set, so code that reads DataGridView
  ''' rather than mDataGridView gets nothing before then.
  ''' </summary>
  Public Property DataGridView() As DataGridView
    Get
      If mSettingsTable Is Nothing Then
        Return Nothing
      Else
        Return mDataGridView
      End If
    End Get
    Set(ByVal value As DataGridView)
      ' Detaching from the previous grid first means a grid swap neither leaves the old grid
      ' calling into this instance nor subscribes the new one twice.
      If mDataGridView IsNot Nothing Then
        RemoveHandler mDataGridView.CellMouseClick, AddressOf mDataGridView_CellMouseClick
        RemoveHandler mDataGridView.ColumnAdded, AddressOf mDataGridView_ColumnAdded
        RemoveHandler mDataGridView.ColumnDisplayIndexChanged, AddressOf mDataGridView_ColumnDisplayIndexChanged
        RemoveHandler mDataGridView.ColumnWidthChanged, AddressOf mDataGridView_ColumnWidthChanged
        RemoveHandler mDataGridView.DataBindingComplete, AddressOf mDataGridView_DataBindingComplete
      End If
      mDataGridView = value
      If mDataGridView IsNot Nothing Then
        AddHandler mDataGridView.CellMouseClick, AddressOf mDataGridView_CellMouseClick
        AddHandler mDataGridView.ColumnAdded, AddressOf mDataGridView_ColumnAdded
        AddHandler mDataGridView.ColumnDisplayIndexChanged, AddressOf mDataGridView_ColumnDisplayIndexChanged
        AddHandler mDataGridView.ColumnWidthChanged, AddressOf mDataGridView_ColumnWidthChanged
        AddHandler mDataGridView.DataBindingComplete, AddressOf mDataGridView_DataBindingComplete
      End If
    End Set
  End Property

  ''' <summary>
  ''' DoubleBuffered is a protected Control property, so it is set through reflection with NonPublic
  ''' binding.
  ''' </summary>
  Public Shared Sub SetDoubleBuffered(ByVal control As Control)
    GetType(Control).InvokeMember("DoubleBuffered", BindingFlags.SetProperty Or BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, control, New Object() {True})
  End Sub

  Public Property AllowIndexColumn() As Boolean
    Get
      Return mAllowIndexColumn
    End Get
    Set(ByVal value As Boolean)
      mAllowIndexColumn = value
    End Set
  End Property

#Region "Column Width"
  ''' <summary>
  ''' Gives a zero-width column 100 pixels while events are suspended, so the width change is not
  ''' written back through mDataGridView_ColumnWidthChanged.
  ''' </summary>
  Private Sub CheckColumnWidth(ByRef col As DataGridViewColumn)
    If col.Width = 0 Then
      Dim temp_suspend As Boolean = SuspendEvents
      SuspendEvents = True
      col.Width = 100
      SuspendEvents = temp_suspend
    End If
  End Sub
#End Region

  ''' <summary>
  ''' Linear search that returns the position in ary of the row for column_name, or -1 if none
  ''' matches or no settings table is set; rows are read as DataGridViewSettingsRow, so ary must
  ''' come from mSettingsTable.
  ''' </summary>
  Private Function IndexOfSetting(ByRef ary() As DataRow, ByVal column_name As String) As Integer
    If mSettingsTable Is Nothing Then Return -1
    Dim index As Integer = 0
    For Each setting As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow In ary
      If setting.column_name = column_name Then Return index
      index += 1
    Next setting
    Return -1
  End Function

  ''' <summary>
  ''' Copies the grid's current layout into the in-memory settings rows for mTableName and adds a
  ''' row for any column that has none yet; writing to the database is left to
  ''' writeSettingsToDatabase.
  ''' </summary>
  Private Sub StoreTempSettings(Optional ByVal accept As Boolean = False)
    Try
      If mSettingsTable Is Nothing Then Return
      Dim current_suspend_events As Boolean = SuspendEvents
      ' Suspended because hiding and narrowing the Index column below would otherwise raise width
      ' events that re-enter this method.
      SuspendEvents = True
      ' Every early return has to restore SuspendEvents itself, as this one does.
      If DataGridView.Columns.Count <= 0 Then
        SuspendEvents = current_suspend_events
        Return
      End If

      'Fix dataview setting names.
      If String.IsNullOrEmpty(mTableName) Then SetTableAndSettingsTableNames()

      ' Existing rows for this table are selected once, and each column's row is then found by
      ' name through IndexOfSetting.
      Dim ary() As DataRow = mSettingsTable.Select("table_name='" & mTableName & "'", "display_index", DataViewRowState.CurrentRows)
      For Each C As DataGridViewColumn In DataGridView.Columns
        Dim dr As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow
        Dim index_of_setting As Integer = IndexOfSetting(ary, C.Name)
        If index_of_setting < 0 Then
          dr = mSettingsTable.NewDataGridViewSettingsRow
          '  Load dr PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow
          dr.column_name = C.Name
          dr.table_name = mTableName
          ' A constraint violation when adding the new row is logged silently rather than ending
          ' the loop.
          Try
            mSettingsTable.AddDataGridViewSettingsRow(dr)
          Catch ex As System.Data.ConstraintException
            LogSilentExceptionInFunction(ex)
          End Try
        Else
          dr = CType(ary(index_of_setting), PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow)
        End If

        '  Load dr PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow
        dr.display_index = C.DisplayIndex
        dr.column_width = C.Width

        ' Case-insensitive test for the Index column; unless AllowIndexColumn is set, it is forced
        ' hidden at its minimum width and stored as neither visible nor frozen, whatever the user
        ' chose.
        If C.Name.ToUpper <> "INDEX" Then
          If C.Visible Then
            dr.visible_yn = "Y"
          Else
            dr.visible_yn = "N"
          End If
          If C.Frozen Then
            dr.frozen_yn = "Y"
          Else
            dr.frozen_yn = "N"
          End If
        Else
          If Not mAllowIndexColumn Then
            C.Visible = False
            C.Width = C.MinimumWidth ' the narrowest width Mono allows
            dr.visible_yn = "N"
            dr.frozen_yn = "N"
          Else
            If C.Visible Then
              dr.visible_yn = "Y"
            Else
              dr.visible_yn = "N"
            End If
            If C.Frozen Then
              dr.frozen_yn = "Y"
            Else
              dr.frozen_yn = "N"
            End If
          End If

        End If
      Next C
      SuspendEvents = current_suspend_events
    Catch ex As Exception
      LogExceptionInFunction(ex)
    End Try
  End Sub

  ''' <summary>
  ''' A column added outside applySettings triggers a full reapply, so the new column gets its
  ''' stored layout and its Frozen header menu.
  ''' </summary>
  Private Sub mDataGridView_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
    If mSettingsTable Is Nothing Then Return
    If SuspendEvents Then Return 'Don't process any events while applying settings. Otherwise, store gets complicated.
    applySettings()
  End Sub

  ''' <summary>
  ''' True when any frozen column sits at or after displayIndex; for example, with only the column
  ''' at display 3 frozen, displayIndex 2 gives True and 4 gives False.
  ''' </summary>
  Private Function isBeforeFrozen(ByVal displayIndex As Integer) As Boolean
    If mSettingsTable Is Nothing Then Return False
    For Each C As DataGridViewColumn In mDataGridView.Columns
      If C.DisplayIndex >= displayIndex And C.Frozen Then Return True
    Next C
    Return False
  End Function

  ''' <summary>
  ''' Only a left or right click on the top-left header cell (row -1 and column -1) opens the column
  ''' chooser.
  ''' </summary>
  Private Sub mDataGridView_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
    If mSettingsTable Is Nothing Then Return
    If String.IsNullOrEmpty(mTableName) Then SetTableAndSettingsTableNames()
    If (e.Button = MouseButtons.Right Or e.Button = MouseButtons.Left) AndAlso _
       e.RowIndex = -1 AndAlso e.ColumnIndex = -1 Then
      ' Detached while the list is rebuilt and reattached after the popup is shown, so setting
      ' check states during the fill does not reach mCheckedListBox_ItemCheck and change the grid.
      RemoveHandler mCheckedListBox.ItemCheck, AddressOf mCheckedListBox_ItemCheck
      mCheckedListBox.Items.Clear()
      Dim method_id As String = Nothing
      Dim notNullable As Boolean = False
      ' The method id is cut from the table name; for example DataView_1A2B_3C4D_Sample gives
      ' 1A2B-3C4D. Other names use the first method whose attribute table name matches.
      If mTableName.StartsWith("DataView_") Then
        method_id = mTableName.Replace("DataView_", "").Replace("_Attribute", "").Replace("_Sample", "").Replace("_", "-")
      Else
        Dim Methods As HashSet(Of Guid) = New HashSet(Of Guid)(From mtd As PMDataSet.MethodRow In ProtocolInstance.DataSet.Method Where ProtocolInstance.GetDataBaseAttributeTableName(mtd) = mTableName Select mtd.Method_GUID)
        If Methods.Count > 0 Then method_id = (Methods(0)).ToString
      End If
      For Each c As DataGridViewColumn In mDataGridView.Columns

        If method_id IsNot Nothing Then
          ' The GUID is compared as a string, matched with the column name as the field name, and
          ' only the first matching attribute row is read.
          Dim m_att() As PMDataSet.MethodAttributeRow = CType(ProtocolInstance.DataSet.MethodAttribute.Select("CONVERT(MethodAtt_Method_GUID, 'System.String') = '" & method_id & "' AND MethodAtt_FieldName = '" & c.Name & "'"), PMDataSet.MethodAttributeRow())
          'Must be allow null
          If m_att.Length > 0 Then If Not m_att(0).MethodAtt_AllowNull Then notNullable = True
        End If

        ' A column gets a plain checkbox that mirrors Visible unless it was hidden at construction
        ' or its field is not nullable; the Index column gets one whenever AllowIndexColumn is
        ' set. Locked columns show Indeterminate, which the ItemCheck handler keeps.
        If Not (Array.IndexOf(Me.HiddenColumnName, c.HeaderText) >= 0 OrElse notNullable) _
            OrElse (c.HeaderText = "Index" AndAlso mAllowIndexColumn) Then
          mCheckedListBox.Items.Add(c.HeaderText, c.Visible)
        Else
          mCheckedListBox.Items.Add(c.HeaderText, CheckState.Indeterminate)
        End If
        ' notNullable is reset per column so one non-nullable column does not lock the ones after it.
        notNullable = False
      Next
      ' 16 pixels per item plus 7, capped at MaxHeight; 10 columns give 167, and 20 columns give
      ' 327, which is cut to 300 with the default cap.
      Dim newHeight As Integer = mCheckedListBox.Items.Count * 16 + 7
      If newHeight < MaxHeight Then
        mCheckedListBox.Height = newHeight
      Else
        mCheckedListBox.Height = MaxHeight
      End If
      mCheckedListBox.Width = Width
      ' The click point is relative to the grid, so it is converted to screen coordinates for the
      ' popup.
      mPopup.Show(mDataGridView.PointToScreen(New Point(e.X, e.Y)))
      AddHandler mCheckedListBox.ItemCheck, AddressOf mCheckedListBox_ItemCheck
    End If
  End Sub

  ''' <summary>
  ''' The constructor hides both sort items when the grid has no column named Index, and any sort
  ''' failure is logged.
  ''' </summary>
  Private Sub SortIndexAscending(ByVal sender As Object, ByVal e As EventArgs)
    If mSettingsTable Is Nothing Then Return
    Try
      DataGridView.Sort(DataGridView.Columns("Index"), System.ComponentModel.ListSortDirection.Ascending)
    Catch ex As Exception
      LogExceptionInHandler(ex)
    End Try
  End Sub

  Private Sub SortIndexDescending(ByVal sender As Object, ByVal e As EventArgs)
    If mSettingsTable Is Nothing Then Return
    Try
      DataGridView.Sort(DataGridView.Columns("Index"), System.ComponentModel.ListSortDirection.Descending)
    Catch ex As Exception
      LogExceptionInHandler(ex)
    End Try
  End Sub

  ''' <summary>
  ''' An item that is already Indeterminate is held there; SetItemCheckState raises ItemCheck again,
  ''' so the handler is removed around that call. A switch to Indeterminate makes the column
  ''' visible. Any other change sets Visible from Checked, and the layout is then stored.
  ''' </summary>
  Private Sub mCheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
    If mSettingsTable Is Nothing Then Return
    If e.CurrentValue = CheckState.Indeterminate Then
      RemoveHandler mCheckedListBox.ItemCheck, AddressOf mCheckedListBox_ItemCheck 'Prevent a recursive event loop
      CType(sender, CheckedListBox).SetItemCheckState(e.Index, CheckState.Indeterminate)
      e.NewValue = CheckState.Indeterminate
      AddHandler mCheckedListBox.ItemCheck, AddressOf mCheckedListBox_ItemCheck
    ElseIf e.NewValue = CheckState.Indeterminate AndAlso (mDataGridView.Columns(e.Index).Name <> "Index" OrElse mAllowIndexColumn) Then
      mDataGridView.Columns(e.Index).Visible = True 'Don't allow non-nullable fields to be invisible
    Else 'User changed value
      mDataGridView.Columns(e.Index).Visible = (e.NewValue = CheckState.Checked)
    End If

    StoreTempSettings()

  End Sub

  ''' <summary>
  ''' The menu item's Name holds the column name, as set in applySettings. Freezing a column also
  ''' freezes every column to its left, and unfreezing it unfreezes every column to its right, with
  ''' each header's Frozen tick kept in step. With display indexes 0 to 4, freezing 2 freezes 0 to
  ''' 2, and unfreezing 2 unfreezes 3 and 4 while 0 and 1 stay frozen.
  ''' </summary>
  Private Sub FreezeUnFreeze(ByVal sender As Object, ByVal e As EventArgs)
    If mSettingsTable Is Nothing Then Return
    Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
    Dim tsmiColumn As DataGridViewColumn = mDataGridView.Columns.Item(tsmi.Name)
    tsmi.Checked = Not tsmi.Checked
    tsmiColumn.Frozen = Not tsmiColumn.Frozen

    If tsmiColumn.Frozen Then
      For I As Integer = 0 To mDataGridView.ColumnCount - 1
        If mDataGridView.Columns(I).DisplayIndex < tsmiColumn.DisplayIndex Then
          mDataGridView.Columns(I).Frozen = True
          If mDataGridView.Columns(I).HeaderCell.ContextMenuStrip IsNot Nothing Then
            CType(mDataGridView.Columns(I).HeaderCell.ContextMenuStrip.Items(0), ToolStripMenuItem).Checked = True
          End If
        End If
      Next
    Else
      For I As Integer = 0 To mDataGridView.ColumnCount - 1
        If mDataGridView.Columns(I).DisplayIndex > tsmiColumn.DisplayIndex Then
          mDataGridView.Columns(I).Frozen = False
          If mDataGridView.Columns(I).HeaderCell.ContextMenuStrip IsNot Nothing Then
            CType(mDataGridView.Columns(I).HeaderCell.ContextMenuStrip.Items(0), ToolStripMenuItem).Checked = False
          End If
        End If
      Next
    End If
    StoreTempSettings()
  End Sub

  ''' <summary>
  ''' Takes a fresh snapshot of the layout, then calls the database update only if the settings
  ''' table has pending changes.
  ''' </summary>
  Private Sub writeSettingsToDatabase(ByVal sender As Object, ByVal e As EventArgs)
    If mSettingsTable Is Nothing Then Return
    Try
      StoreTempSettings(True)
      If mSettingsTable.GetChanges IsNot Nothing Then
        DataInstance.UpdateDataGridViewSettings()
      End If
    Catch ex As Exception
      LogExceptionInHandler(ex)
    End Try
  End Sub

  ''' <summary>
  ''' Reorders made by the user are stored right away; those made by applySettings are skipped
  ''' through SuspendEvents.
  ''' </summary>
  Private Sub mDataGridView_ColumnDisplayIndexChanged(ByVal source As Object, ByVal e As DataGridViewColumnEventArgs)
    If mSettingsTable Is Nothing Then Return
    If SuspendEvents Then Return 'Don't process any events while applying settings. Otherwise, store gets complicated.
    StoreTempSettings()
  End Sub

  Private Sub mDataGridView_ColumnWidthChanged(ByVal source As Object, ByVal e As DataGridViewColumnEventArgs)
    If mSettingsTable Is Nothing Then Return
    If SuspendEvents Then Return
    StoreTempSettings(False)
  End Sub

  ''' <summary>
  ''' Called by applySettings before stored frozen flags are set, so no column stays frozen from an
  ''' earlier layout.
  ''' </summary>
  Public Sub unFreezeAll()
    If mSettingsTable Is Nothing Then Return
    For Each c As DataGridViewColumn In mDataGridView.Columns
      c.Frozen = False
    Next
  End Sub

  ''' <summary>
  ''' The order matters. Names are resolved, rows under the old name are moved, rows for columns no
  ''' longer in the grid are deleted, and only then are this table's rows read. They are sorted by
  ''' display_index, so DisplayIndex is assigned from left to right. The resulting layout is stored
  ''' again at the end.
  ''' </summary>
  Public Sub applySettings()
    If mSettingsTable Is Nothing Then Return
    Dim tempSuspendEvents As Boolean = SuspendEvents
    SuspendEvents = True

    If String.IsNullOrEmpty(mTableName) Then SetTableAndSettingsTableNames()
    ReconcileDataGridViewSettings()
    RemoveDeletedColumnsFromSettings()

    Dim ary() As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow = CType(mSettingsTable.Select("table_name = '" & mTableName & "'", "display_index", DataViewRowState.CurrentRows), PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow())
    unFreezeAll()

    'Recreate context menus
    For Each c As DataGridViewColumn In mDataGridView.Columns
      ' Each column gets a header menu whose first item is Frozen, named after the column;
      ' FreezeUnFreeze and the Items(0) casts below depend on that position and name.
      If c.HeaderCell.ContextMenuStrip Is Nothing Then
        c.HeaderCell.ContextMenuStrip = New ContextMenuStrip
        Dim tsmi As New ToolStripMenuItem("Frozen", Nothing, AddressOf Me.FreezeUnFreeze)
        tsmi.Name = c.Name
        c.HeaderCell.ContextMenuStrip.Items.Add(tsmi)
      End If
    Next

    Dim method_id As String = Nothing
    If mTableName.StartsWith("DataView_") Then
      method_id = mTableName.Replace("DataView_", "").Replace("_Attribute", "").Replace("_Sample", "").Replace("_", "-")
    Else
      Dim Methods As HashSet(Of Guid) = New HashSet(Of Guid)(From mtd As PMDataSet.MethodRow In ProtocolInstance.DataSet.Method Where ProtocolInstance.GetDataBaseAttributeTableName(mtd) = mTableName Select mtd.Method_GUID)
      If Methods.Count > 0 Then method_id = (Methods(0)).ToString
    End If

    For Each setting_row As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow In ary
      If mDataGridView.Columns(setting_row.column_name) IsNot Nothing Then

        ' Add some error trapping
        Dim dgvColumn As DataGridViewColumn = mDataGridView.Columns(setting_row.column_name)
        ' A stored index past the last column is clamped; with 8 columns, a stored 10 becomes 7.
        If setting_row.display_index < mDataGridView.Columns.Count Then
          dgvColumn.DisplayIndex = setting_row.display_index
        Else
          dgvColumn.DisplayIndex = mDataGridView.Columns.Count - 1
        End If

        ' A stored width the grid rejects falls back to 100 pixels.
        Try
          dgvColumn.Width = setting_row.column_width
        Catch ex As Exception
          dgvColumn.Width = 100
        End Try

        If setting_row.frozen_yn = "Y" Then
          dgvColumn.Frozen = True
          CType(dgvColumn.HeaderCell.ContextMenuStrip.Items(0), ToolStripMenuItem).Checked = True
        Else
          dgvColumn.Frozen = False
          CType(dgvColumn.HeaderCell.ContextMenuStrip.Items(0), ToolStripMenuItem).Checked = False
        End If

        ' The same Index rule as in StoreTempSettings, so a hidden Index column is also shrunk to
        ' its minimum width when applied.
        If setting_row.column_name.ToUpper <> "INDEX" Then
          If setting_row.visible_yn = "Y" Then
            dgvColumn.Visible = True
            CheckColumnWidth(dgvColumn)
          Else
            dgvColumn.Visible = False
          End If
        Else
          If Not mAllowIndexColumn Then
            dgvColumn.Visible = False
            dgvColumn.Width = dgvColumn.MinimumWidth ' the narrowest width Mono allows
          Else
            If setting_row.visible_yn = "Y" Then
              dgvColumn.Visible = True
              CheckColumnWidth(dgvColumn)
            Else
              dgvColumn.Visible = False
              dgvColumn.Width = dgvColumn.MinimumWidth ' the narrowest width Mono allows
            End If
          End If
        End If

        ' If this is not a dataview, non-nullable columns should be visible
        If method_id IsNot Nothing Then
          Dim m_att() As PMDataSet.MethodAttributeRow = CType(ProtocolInstance.DataSet.MethodAttribute.Select("CONVERT(MethodAtt_Method_GUID, 'System.String') = '" & method_id & "' AND MethodAtt_FieldName = '" & dgvColumn.Name & "'"), PMDataSet.MethodAttributeRow())
          'Must be allow null
          If m_att.Length > 0 Then
            If Not m_att(0).MethodAtt_AllowNull Then
              If setting_row.column_name.ToUpper <> "INDEX" OrElse mAllowIndexColumn = True Then
                dgvColumn.Visible = True
                CheckColumnWidth(dgvColumn)
              End If
            End If
          End If
        End If
      End If
    Next
    ' Writes back what was actually applied, such as clamped indexes and forced visibility, so the
    ' settings rows match the grid.
    StoreTempSettings(True)

    SuspendEvents = tempSuspendEvents
  End Sub

  ''' <summary>
  ''' The name comes from the DataTable behind the grid's BindingSource; any other data source makes
  ''' the casts fail, and the grid's Name is used instead.
  ''' </summary>
  Private Sub SetTableAndSettingsTableNames()
    Try
      mTableName = CType(CType(DataGridView.DataSource, BindingSource).DataSource, DataTable).TableName
    Catch ex As Exception
      mTableName = DataGridView.Name
    End Try

    ' Fix table name to include original "method_id" in Data, Automatic, and Manual tabs.
    If mTableName.StartsWith("DataView_") Then
      'The name is set according to current methods, not the methods from which the data was collected
      Dim method_id As String = mTableName.Replace("DataView_", "").Replace("_Attribute", "").Replace("_Sample", "").Replace("_", "-")
      ' For DataView_ names, the settings name is rebuilt from the method's name with the table's
      ' suffix added; a method named Dry Mass (g) on a _Sample table gives DryMass_g_Sample.
      Dim methods() As ProtocolManagerDataAccess.PMDataSet.MethodRow = CType(ProtocolInstance.DataSet.Method.Select("CONVERT(Method_GUID, 'System.String') = '" & method_id & "'"), ProtocolManagerDataAccess.PMDataSet.MethodRow())
      If methods.Count > 0 Then
        mDataGridViewSettingsName = methods(0).Method_Name.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "")
        If mTableName.EndsWith("_Attribute") Then
          mDataGridViewSettingsName &= "_Attribute"
        ElseIf mTableName.EndsWith("_Sample") Then
          mDataGridViewSettingsName &= "_Sample"
        End If
      Else
        mDataGridViewSettingsName = mTableName
      End If
    Else
      Dim data_type As String = String.Empty
      Dim method_id As String = String.Empty
      ' For _Attribute and _Sample tables, the first method whose attribute or sample table has
      ' this name supplies a GUID. A GUID string 1a2b-3c4d would give
      ' DataView_1A2B_3C4D_Attribute, and with no match the table name is used unchanged.
      If mTableName.EndsWith("_Attribute") Then
        data_type = "_Attribute"
        Dim Methods As HashSet(Of Guid) = New HashSet(Of Guid)(From mtd As PMDataSet.MethodRow In ProtocolInstance.DataSet.Method Where ProtocolInstance.GetDataBaseAttributeTableName(mtd) = mTableName Select mtd.Method_GUID)
        If Methods.Count > 0 Then method_id = (Methods(0)).ToString
      ElseIf mTableName.EndsWith("_Sample") Then
        data_type = "_Sample"
        Dim Methods As HashSet(Of Guid) = New HashSet(Of Guid)(From mtd As PMDataSet.MethodRow In ProtocolInstance.DataSet.Method Where ProtocolInstance.GetDataBaseSampleTableName(mtd) = mTableName Select mtd.Method_GUID)
        If Methods.Count > 0 Then method_id = (Methods(0)).ToString
      Else
        'Leave method_id blank and sort out table name later.  
      End If
      If method_id.Length > 0 Then
        mDataGridViewSettingsName = "DataView_" & method_id.Replace("-", "_").ToUpper & data_type
      Else
        mDataGridViewSettingsName = mTableName
      End If
    End If

    ' The alternate name is kept only if settings rows are stored under it; otherwise it is set
    ' equal to mTableName, so the reconcile step does nothing.
    If mDataGridViewSettingsName <> mTableName Then
      ' If the table name has a method_id that is no longer present
      ' in mSettingsTable, set table name back to its current value
      If mSettingsTable.Select("table_name='" & mDataGridViewSettingsName & "'", Nothing, DataViewRowState.CurrentRows).Length = 0 Then
        mDataGridViewSettingsName = mTableName
      End If
    End If
  End Sub


  ''' <summary>
  ''' For each row under the alternate name, its non-null fields are copied onto the row for the
  ''' same column under mTableName, or into a new row, and the old row is deleted. Setting the names
  ''' equal afterwards means this runs only once, and failures are logged.
  ''' </summary>
  Private Sub ReconcileDataGridViewSettings()
    Try
      If mDataGridViewSettingsName <> mTableName Then
        'Move all rows matching incoming mDataGridViewSettingsName from matching outgoing mTableName
        Dim current_rows() As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow = CType( _
            mSettingsTable.Select("table_name='" & mDataGridViewSettingsName & "'", "display_index", _
            DataViewRowState.CurrentRows), PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow())
        For Each dr As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow In current_rows
          Dim new_rows() As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow = CType(mSettingsTable.Select("table_name='" & _
              mTableName & "' AND column_name='" & dr.column_name & "'", "display_index", DataViewRowState.CurrentRows), _
              PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow())
          If new_rows.Count > 0 Then
            For Each drCurrent As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow In new_rows
              If Not dr.Iscolumn_widthNull Then drCurrent.column_width = dr.column_width
              If Not dr.Isdisplay_indexNull Then drCurrent.display_index = dr.display_index
              If Not dr.Isfrozen_ynNull Then drCurrent.frozen_yn = dr.frozen_yn
              If Not dr.Isvisible_ynNull Then drCurrent.visible_yn = dr.visible_yn
            Next
          Else
            Dim drNew As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow = mSettingsTable.NewDataGridViewSettingsRow
            drNew.table_name = mTableName
            drNew.column_name = dr.column_name
            If Not dr.Iscolumn_widthNull Then drNew.column_width = dr.column_width
            If Not dr.Isdisplay_indexNull Then drNew.display_index = dr.display_index
            If Not dr.Isfrozen_ynNull Then drNew.frozen_yn = dr.frozen_yn
            If Not dr.Isvisible_ynNull Then drNew.visible_yn = dr.visible_yn
            mSettingsTable.AddDataGridViewSettingsRow(drNew)
          End If
          dr.Delete()
        Next
        mDataGridViewSettingsName = mTableName
      End If
    Catch ex As Exception
      LogExceptionInFunction(ex)
    End Try
  End Sub

  ''' <summary>
  ''' Resolves the names once binding has finished, unless they are already known or events are
  ''' suspended.
  ''' </summary>
  Private Sub mDataGridView_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
    If SuspendEvents Then Return
    If String.IsNullOrEmpty(mTableName) Then SetTableAndSettingsTableNames()
  End Sub

  ''' <summary>
  ''' Deletes this table's settings rows whose column_name no longer matches any grid column, by
  ''' comparing each row against every column.
  ''' </summary>
  Private Sub RemoveDeletedColumnsFromSettings()
    Dim current_rows() As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow = CType(mSettingsTable.Select("table_name = '" & mTableName & "'", "display_index", DataViewRowState.CurrentRows), PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow())
    For Each dr As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsRow In current_rows
      Dim setting_column_still_exists As Boolean = False
      For Each c As DataGridViewColumn In mDataGridView.Columns
        If dr.column_name = c.Name Then
          setting_column_still_exists = True
          Exit For
        End If
      Next c
      If Not setting_column_still_exists Then dr.Delete()
    Next dr
  End Sub


  ''' <summary>
  ''' Returns at once when settingsTable is Nothing, which leaves the grid unattached. The grid is
  ''' attached before mSettingsTable is set, so its handlers ignore events until near the end of
  ''' this constructor.
  ''' </summary>
  Public Sub New(ByVal dgv As DataGridView, ByVal username As String, ByVal connStr As String, _
                 ByRef settingsTable As PELTALINDataAccess.PELTALINDataSet.DataGridViewSettingsDataTable, _
                 ByVal userLevel As UserAccessLevel, ByVal protocolInstance As ProtocolManagerDataAccess.IPMDataInstance, _
                 ByVal dataInstance As PELTALINDataAccess.IDataInstance)

    If settingsTable Is Nothing Then Return

    Me.DataInstance = dataInstance
    Me.mUserName = username
    Me.mConnectionString = connStr

    Me.DataGridView = dgv

    mCheckedListBox = New CheckedListBox()
    mCheckedListBox.CheckOnClick = True
    AddHandler mCheckedListBox.ItemCheck, AddressOf mCheckedListBox_ItemCheck

    SuspendEvents = False
    Me.ProtocolInstance = protocolInstance

    Dim addcontrolhost As New ToolStripControlHost(mCheckedListBox)
    addcontrolhost.Padding = Padding.Empty
    ' With AutoSize off, the list's Height and Width set in mDataGridView_CellMouseClick decide
    ' the popup's size.
    addcontrolhost.Margin = Padding.Empty
    addcontrolhost.AutoSize = False

    mPopup = New ToolStripDropDown()
    mPopup.Padding = Padding.Empty

    ' Popup item order is relied on below: 0 and 1 are the sort items, 2 is the save item when
    ' added, and the list host comes last.
    mPopup.Items.Add("Index Ascending", Nothing, AddressOf Me.SortIndexAscending)
    mPopup.Items.Add("Index Descending", Nothing, AddressOf Me.SortIndexDescending)

    Dim bHasSaveMenu As Boolean = False
    ' The save item appears only when a user name and a connection string are given and userLevel
    ' is not above UserAccessLevel.User in that enum's order.
    If Not String.IsNullOrEmpty(Me.mUserName) And Not String.IsNullOrEmpty(Me.mConnectionString) Then
      If Not (userLevel > UserAccessLevel.User) Then
        mPopup.Items.Add("Save View Settings", Nothing, AddressOf Me.writeSettingsToDatabase)
        bHasSaveMenu = True
      End If
    End If

    mPopup.Items.Add(addcontrolhost)
    mSettingsTable = settingsTable

    ' With zero columns this gives an empty array, so the loop below never writes to it.
    ReDim HiddenColumnName(dgv.ColumnCount - 1)
    Dim index As Integer = 0

    For Each C As DataGridViewColumn In dgv.Columns
      If Not C.Visible Then
        HiddenColumnName(index) = C.HeaderText
      End If
      index += 1
    Next C

    'Find index of Index column (our first column) for hiding
    Dim index_column_index As Integer = -1
    For I As Integer = 0 To mDataGridView.Columns.Count - 1
      If mDataGridView.Columns(I).Name = "Index" Then
        index_column_index = I
        Exit For
      End If
    Next
    ' Without an Index column, the sort items are hidden, and so is the save item when present. An
    ' Index text box column is made read-only.
    If mDataGridView.Columns.Count > 0 Then
      If index_column_index < 0 Then
        mPopup.Items(0).Visible = False
        mPopup.Items(1).Visible = False
        If bHasSaveMenu Then mPopup.Items(2).Visible = False
      Else
        If mDataGridView.Columns(index_column_index).GetType.Name = "DataGridViewTextBoxColumn" Then
          mDataGridView.Columns(index_column_index).ReadOnly = True
        End If
      End If
    End If

    ' Labels the top-left cell, which is the cell that opens the column chooser.
    mDataGridView.TopLeftHeaderCell.Value = "View"
    mDataGridView.TopLeftHeaderCell.ValueType = GetType(String)

    mDataGridView.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

  End Sub


End Class

#End Region

End Namespace
