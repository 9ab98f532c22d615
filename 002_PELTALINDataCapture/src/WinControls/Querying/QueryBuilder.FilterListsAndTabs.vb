' Fills and wires the query builder's filter lists and decides which tabs are visible. List
' contents come from the application's current data set: macroplot types and purposes, monitoring
' statuses, species, life forms, life cycles, genera and pick lists, some narrowed to the selected
' project unit or to the species in _SpeciesGuids. Choosing a protocol narrows the method list to
' that protocol's methods, and choosing a method enables or disables the other filters and tabs
' and rebuilds the controls that depend on it. Handlers that trigger rebuilds set _IsLoaded to
' False for the duration and then restore the saved value, so handlers that check it skip work
' raised by the rebuild itself. Tabs are hidden by removing them from tabcQueryBuilder and shown
' by inserting them again.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Imports System.Data.SqlClient
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule


Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl



#Region " Member Variables "

#Region " Protocol , Query File   Variables "

#End Region

#Region "DGV Variables"
#End Region

#End Region

#Region "Diplay List"

#Region "FillPlotTypePurpose"
    ''' <summary>
    ''' Collects the distinct, non-null MacroPlot_Type and MacroPlot_Purpose values in first-seen
    ''' order and appends them to the two list boxes, adding to whatever the lists already hold.
    ''' Duplicates are found with List.Contains, which compares strings exactly, so "Trend" and
    ''' "trend" would both appear.
    ''' </summary>
    Private Sub FillPlotTypePurpose()
        'Update the Macroplot Type And Purpose Combos
        Dim types As New List(Of String)
        Dim purposes As New List(Of String)
        Try
            ' With no project unit, every MacroPlot row in the data set is scanned; otherwise only
            ' the macroplots linked to the project unit are scanned.
            If _ProjectUnitRow Is Nothing Then

                For Each mrow As MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                    If Not mrow.IsMacroPlot_TypeNull Then
                        If Not types.Contains(mrow.MacroPlot_Type) Then
                            types.Add(mrow.MacroPlot_Type)
                        End If
                    End If
                    If Not mrow.IsMacroPlot_PurposeNull Then
                        If Not purposes.Contains(mrow.MacroPlot_Purpose) Then
                            purposes.Add(mrow.MacroPlot_Purpose)
                        End If
                    End If
                Next
                ' Values are added only after the scan, so each list shows them in the order they
                ' were first met.
                For Each type As String In types
                    lstFilterMacroplot_Type.Items.Add(type)

                Next
                For Each purpose As String In purposes
                    lstFilterMacroplot_Purpose.Items.Add(purpose)

                Next
            Else
                ' Each link row leads to its parent macroplot. A macroplot reached through two
                ' link rows is seen twice, but each of its values is still added once.
                For Each pupuRow As MM_ProjectUnit_MacroPlotRow In _ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows

                    Dim mrow As MacroPlotRow = pupuRow.MacroPlotRow

                    If Not mrow.IsMacroPlot_TypeNull Then
                        If Not types.Contains(mrow.MacroPlot_Type) Then
                            types.Add(mrow.MacroPlot_Type)
                        End If
                    End If
                    If Not mrow.IsMacroPlot_PurposeNull Then
                        If Not purposes.Contains(mrow.MacroPlot_Purpose) Then
                            purposes.Add(mrow.MacroPlot_Purpose)
                        End If
                    End If
                Next
                For Each type As String In types
                    lstFilterMacroplot_Type.Items.Add(type)

                Next
                For Each purpose As String In purposes
                    lstFilterMacroplot_Purpose.Items.Add(purpose)

                Next
            End If
        Catch ex As Exception
            ' The exception is logged, not rethrown, so a failure can leave the lists partly
            ' filled.
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "BindMonitoringStatusControls()"


    ''' <summary>
    ''' Populates the Monitoring Status ListBox
    ''' </summary>
    Private Sub BindMonitoringStatusControls()
        Try 'to bind the DataSource of the Monitoring Status ListBox to the DataTable 
            '   then set the DisplayMember, and ValueMember properties.

            'Bind Monitoring Status Filter Options to MonitoringStatus lookup table.

            FilterMonitoringStatusBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            FilterMonitoringStatusBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.TableName
            ' Binding goes through the data set plus the table name, and is sorted by
            ' MonitoringStatus_Order so the list follows that column rather than row order.
            FilterMonitoringStatusBindingSource.Sort = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName

            ' Statuses belong to a project unit. Without one, the filter "0 = 1" matches no row,
            ' so the list is empty.
            If _ProjectUnitRow IsNot Nothing Then
                FilterMonitoringStatusBindingSource.Filter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, _ProjectUnitRow.ProjectUnit_GUID)
            Else
                FilterMonitoringStatusBindingSource.Filter = "0 = 1"

            End If

            ' The same test controls Enabled, so the list and its field panel can only be used
            ' when a project unit can supply statuses.
            lstFilterMonitoringStatus_MonitoringStatus.Enabled = _ProjectUnitRow IsNot Nothing
            pnlMonitoringStatusFields.Enabled = _ProjectUnitRow IsNot Nothing

            ' The binding source is fully set up before it becomes the list's DataSource, so the
            ' list binds straight to the sorted, filtered view.
            lstFilterMonitoringStatus_MonitoringStatus.DataSource = FilterMonitoringStatusBindingSource
            lstFilterMonitoringStatus_MonitoringStatus.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName
            lstFilterMonitoringStatus_MonitoringStatus.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "BindSpeciesControls()"
    ''' <summary>
    ''' Populates the species filter controls
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BindSpeciesControls()

        Try 'to bind the DataSource of the Species Filter ListBox to the master species table 
            'then then set the DisplayMember, and ValueMember properties.

            'Bind Species Filter Options to Species lookup table.

            FilterSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            FilterSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName

            lstFilterSpecies.DataSource = FilterSpeciesBindingSource
            lstFilterSpecies.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName
            lstFilterSpecies.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName
            ' Binding a ListBox usually selects its first row. Clearing the selection leaves no
            ' species chosen, so the species filter starts empty.
            lstFilterSpecies.ClearSelected()

            'Set options in picklist combo box
            cboPickList.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList
            cboPickList.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.SpeciesPickList_GUIDColumn.ColumnName
            cboPickList.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.SpeciesPickList_NameColumn.ColumnName
            ' Setting -1 after binding leaves the pick list blank. This change can raise
            ' cboPickList_SelectedIndexChanged, which runs HandleSpeciesChanges.
            cboPickList.SelectedIndex = -1 ' No Selection

            'Life Form Filter Options into LifeForm Filter ListBox.

            FilterLifeFormBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' Life forms, and life cycles below, are bound the same way as species, each with its
            ' selection cleared after binding.
            FilterLifeFormBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.TableName

            lstFilterLifeForm.DataSource = FilterLifeFormBindingSource
            lstFilterLifeForm.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
            lstFilterLifeForm.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
            lstFilterLifeForm.ClearSelected()

            'Life Cycle Filter Options into LifeCycle Filter ListBox.

            FilterLifeCycleBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            FilterLifeCycleBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.TableName

            lstFilterLifecycle.DataSource = FilterLifeCycleBindingSource
            lstFilterLifecycle.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.LU_LifeCycle_NameColumn.ColumnName
            lstFilterLifecycle.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.LU_LifeCycle_NameColumn.ColumnName
            lstFilterLifecycle.ClearSelected()

            'Genera Filter Options into Multi-Select ListBox.
            BindGenusControl()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the genus list as one row per distinct LSparent_Genus value. When _SpeciesGuids is
    ''' Nothing the filter stays empty and every local species counts.
    ''' </summary>
    Private Sub BindGenusControl()
        Try


            Dim helper As New DataSetTools.DataSetHelper(My.Application.CurrentPELTALINDataInstance.DataSet)

            'Bind Genus Filter Options to new LocalSpecies Parent Genus table
            Dim GenusDT As DataTable
            Dim filter As String = ""

            ' When _SpeciesGuids is set, the filter keeps only LocalSpecies rows whose GUID
            ' appears in it, so the list shows only the genera of those species.
            If _SpeciesGuids IsNot Nothing Then
                filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, _SpeciesGuids, False)
            End If
            ' The filtered LocalSpecies rows are grouped by LSparent_Genus. For example, species
            ' rows with genera A, A and B give a two-row table, A and B.
            GenusDT = helper.SelectGroupByInto("", My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies, "LSparent_Genus", filter, "LSparent_Genus", False)


            ' The list binds to the data set through the new table's name, so the helper's table
            ' must be reachable in the application data set under GenusDT.TableName. If it is not,
            ' binding throws and the error is only logged.
            FilterGenusBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            FilterGenusBindingSource.DataMember = GenusDT.TableName

            lstFilterGenus.DataSource = FilterGenusBindingSource
            lstFilterGenus.DisplayMember = "LSParent_Genus"
            lstFilterGenus.ValueMember = "LSParent_Genus"
            lstFilterGenus.ClearSelected()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#End Region

#Region "Tab Handlers"

    ''' <summary>
    ''' Narrows the method list to the methods linked to the chosen protocol and resets most of the
    ''' query.
    ''' </summary>
    Private Sub cboProtocol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProtocol.SelectedIndexChanged

        _MethodDataTableAdapter = Nothing
        ' Grid extender events stay suspended while controls are cleared and rebound, and are
        ' resumed at the end of the Try block.
        If _DataGridViewExtender IsNot Nothing Then _DataGridViewExtender.SuspendEvents = True

        Try

            Cursor.Current = Cursors.WaitCursor

            ClearMost()

            ' The query file chooser goes back to its first entry whenever it has any entries.
            If Me._cboQueryFiles.ComboBox.Items.Count > 0 Then
                Me._cboQueryFiles.ComboBox.SelectedIndex = 0
            End If


            ' SelectedValue is a Guid only once the combo is bound with its ValueMember and an
            ' item is chosen. Any other value, such as Nothing while binding, leaves the method
            ' list empty.
            If TypeOf cboProtocol.SelectedValue Is Guid Then
                Dim pdt As PMDataSet.MM_Protocol_MethodDataTable = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method
                ' MM_Protocol_Method rows tie protocols to methods. For example, a protocol with
                ' two link rows yields two method GUIDs, and the method filter then matches those
                ' two Method rows.
                Dim rlst() As DataRow = pdt.Select(PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid( _
                                                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.MM_Protocol_GUIDColumn.ColumnName, _
                                                               CType(cboProtocol.SelectedValue, Guid)))

                Dim lst As New List(Of Guid)
                For Each dr As DataRow In rlst
                    Dim prdr As PMDataSet.MM_Protocol_MethodRow = dr
                    lst.Add(CType(prdr(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.MM_Method_GUIDColumn), Guid))
                Next
                MethodBindingSource.Filter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids( _
                                                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_GUIDColumn.ColumnName, _
                                                               lst, False)

                ' While _IsLoaded is True, clearing the method selection raises
                ' lstFilterMethod_Method_SelectedIndexChanged. That handler disables the
                ' method-dependent filters and tabs until a method is picked.
                lstFilterMethod_Method.SelectedIndex = -1

                ClearMost()

            Else
                ' "0 = 1" is never true, so the method list shows nothing.
                MethodBindingSource.Filter = "0 = 1"
            End If

            Cursor.Current = Cursors.Default
            If _DataGridViewExtender IsNot Nothing Then _DataGridViewExtender.SuspendEvents = False

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Turns on every plot, sample event, monitoring status and species filter control, and brings
    ''' back the four method-dependent tabs.
    ''' </summary>
    Private Sub enableItAll()

        lstFilterMacroplot_Type.Enabled = True
        lstFilterMacroplot_Purpose.Enabled = True
        lstFilterMacroplot_Macroplot.Enabled = True

        dtpSampleEvent_MinDate.Enabled = True
        dtpSampleEvent_MaxDate.Enabled = True
        lstFilterMonitoringStatus_MonitoringStatus.Enabled = True


        chkSpecies_Biological.Enabled = True
        chkSpecies_Concern.Enabled = True
        chkSpecies_Native.Enabled = True
        chkSpecies_ExcludeDeadDownTrees.Enabled = True
        chkSpecies_LivePerennialsAndAllAnnuals.Enabled = True
        chkSpecies_NoNonVascular.Enabled = True

        lstFilterLifeForm.Enabled = True
        lstFilterSpecies.Enabled = True
        lstFilterGenus.Enabled = True
        lstFilterLifecycle.Enabled = True
        cboPickList.Enabled = True
        chkUsePicklist.Enabled = True

        ' ShowTabPage appends missing tabs at the end, so after disableItAll these tabs return in
        ' this order after the tabs still shown. Tabs already visible keep their place.
        ShowTabPage(tabClassify)
        ShowTabPage(tabAdditionalData)
        ShowTabPage(tabGrouping)
        ShowTabPage(tabSummary)

    End Sub

    ''' <summary>
    ''' Counterpart of enableItAll, used when no method is chosen: the same controls are disabled
    ''' and the same four tabs are removed from the tab control.
    ''' </summary>
    Private Sub disableItAll()

        lstFilterMacroplot_Type.Enabled = False
        lstFilterMacroplot_Purpose.Enabled = False
        lstFilterMacroplot_Macroplot.Enabled = False

        dtpSampleEvent_MinDate.Enabled = False
        dtpSampleEvent_MaxDate.Enabled = False
        lstFilterMonitoringStatus_MonitoringStatus.Enabled = False


        chkSpecies_Biological.Enabled = False
        chkSpecies_Concern.Enabled = False
        chkSpecies_Native.Enabled = False
        chkSpecies_ExcludeDeadDownTrees.Enabled = False
        chkSpecies_LivePerennialsAndAllAnnuals.Enabled = False
        chkSpecies_NoNonVascular.Enabled = False

        lstFilterLifeForm.Enabled = False
        lstFilterSpecies.Enabled = False
        lstFilterGenus.Enabled = False
        lstFilterLifecycle.Enabled = False
        cboPickList.Enabled = False
        chkUsePicklist.Enabled = False

        HideTabPage(tabAdditionalData)
        HideTabPage(tabClassify)
        HideTabPage(tabGrouping)
        HideTabPage(tabSummary)

    End Sub

    ''' <summary>
    ''' A page is hidden by removing it from the TabPages collection. The page object itself is
    ''' kept, so ShowTabPage can add it back. A page that is already removed is left alone.
    ''' </summary>
    Private Sub HideTabPage(ByVal tp As TabPage)
        If Me.tabcQueryBuilder.TabPages.Contains(tp) Then
            Me.tabcQueryBuilder.TabPages.Remove(tp)
        End If
    End Sub

    ''' <summary>
    ''' The default index equals the current page count, so the page is appended at the end.
    ''' </summary>
    Private Sub ShowTabPage(ByVal tp As TabPage)
        ShowTabPage(tp, Me.tabcQueryBuilder.TabPages.Count)
    End Sub
    ''' <summary>
    ''' A page already in the control stays where it is; only a missing page is inserted.
    ''' </summary>
    Private Sub ShowTabPage(ByVal tp As TabPage, ByVal index As Integer)
        If Me.tabcQueryBuilder.TabPages.Contains(tp) Then
        Else
            InsertTabPage(tp, index)
        End If

    End Sub
    ''' <summary>
    ''' Appends the page, then moves it left one step at a time, swapping with its left neighbour
    ''' until it reaches the index. For example, with four pages and index 1, the page is added at 4
    ''' and swapped to 3, then 2, then 1.
    ''' </summary>
    Private Sub InsertTabPage(ByVal tabpage As TabPage, ByVal index As Integer)
        ' The range is checked before adding, against the count without the new page. Valid
        ' indexes therefore run from 0 to TabCount, and TabCount means append with no swaps.
        If index < 0 Or index > Me.tabcQueryBuilder.TabCount Then
            Throw New ArgumentException("Index out of Range.")
        Else
            Me.tabcQueryBuilder.TabPages.Add(tabpage)
            If index < Me.tabcQueryBuilder.TabCount - 1 Then
                Do Until Me.tabcQueryBuilder.TabPages.IndexOf(tabpage) = index
                    SwapTabPages(tabpage, Me.tabcQueryBuilder.TabPages(Me.tabcQueryBuilder.TabPages.IndexOf(tabpage) - 1))
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both pages must already be in the control. Their positions are read first, then each page is
    ''' written into the other's slot.
    ''' </summary>
    Private Sub SwapTabPages(ByVal tp1 As TabPage, ByVal tp2 As TabPage)
        If Not Me.tabcQueryBuilder.TabPages.Contains(tp1) Or Not Me.tabcQueryBuilder.TabPages.Contains(tp2) Then
            Throw New ArgumentException("TabPages must be in the TabCotrols TabPageCollection.")
        End If

        Dim index1 As Integer = Me.tabcQueryBuilder.TabPages.IndexOf(tp1)
        Dim index2 As Integer = Me.tabcQueryBuilder.TabPages.IndexOf(tp2)

        Me.tabcQueryBuilder.TabPages(index1) = tp2
        Me.tabcQueryBuilder.TabPages(index2) = tp1

    End Sub

    ''' <summary>
    ''' Rebuilds the method-dependent filters when the chosen method changes. Nothing happens until
    ''' the control has finished loading (_IsLoaded).
    ''' </summary>
    Private Sub lstFilterMethod_Method_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFilterMethod_Method.SelectedIndexChanged

        _MethodDataTableAdapter = Nothing
        ' The load flag is saved so it can be restored both after the rebuild and in Finally if
        ' any step throws.
        Dim wasLoaded As Boolean = _IsLoaded

        Try

            If _IsLoaded Then
                If _DataGridViewExtender IsNot Nothing Then
                    _DataGridViewExtender.SuspendEvents = True
                    Me.SuspendLayout()

                End If
                ' A selected method enables the plot, species and tab controls; no selection
                ' disables them.
                If lstFilterMethod_Method.SelectedIndex > -1 Then
                    enableItAll()
                Else
                    disableItAll()
                End If
                Cursor.Current = Cursors.WaitCursor

                ' While _IsLoaded is False, handlers that check it do nothing as the controls
                ' below are cleared and rebound. These include this handler and
                ' lstFilterSpecies_SelectedIndexChanged.
                _IsLoaded = False
                ClearMost()

                ' The species column name is computed before the rebuild steps, so any step that
                ' reads _SpeciesAttributeDataColumnName sees the value for the new method.
                _SpeciesAttributeDataColumnName = GetSpeciesColumnName()

                HandlePlotChanges()
                FilterClassifyControls()
                FillMoreFieldsComboBoxes()
                BindGroupByControls()

                _IsLoaded = wasLoaded

                Cursor.Current = Cursors.Default
                If _DataGridViewExtender IsNot Nothing Then
                    _DataGridViewExtender.SuspendEvents = False
                    Me.ResumeLayout()

                End If
            End If
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            _IsLoaded = wasLoaded
            Cursor.Current = Cursors.Default
        End Try


    End Sub


    ''' <summary>
    ''' Serves both the macroplot type and purpose lists. HandlePlotChanges runs every time,
    ''' whatever _IsLoaded was, with the flag held False during the call and restored afterwards.
    ''' </summary>
    Private Sub Plot_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFilterMacroplot_Type.SelectedIndexChanged, lstFilterMacroplot_Purpose.SelectedIndexChanged
        Dim wasLoaded As Boolean = _IsLoaded

        Try
            Cursor.Current = Cursors.WaitCursor

            _IsLoaded = False

            HandlePlotChanges()

            _IsLoaded = wasLoaded

            If _IsLoaded Then
            End If

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            _IsLoaded = wasLoaded
        End Try

    End Sub


    Private Sub Macroplot_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFilterMacroplot_Macroplot.SelectedIndexChanged
        Try
            If _IsLoaded Then

                Cursor.Current = Cursors.WaitCursor

                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' One handler for nine sources: CheckStateChanged on the six species checkboxes, plus the life
    ''' cycle, life form and genus lists. The species list is not among them, since
    ''' HandleSpeciesChanges clears its selection.
    ''' </summary>
    Private Sub Species_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSpecies_NoNonVascular.CheckStateChanged, chkSpecies_LivePerennialsAndAllAnnuals.CheckStateChanged, chkSpecies_ExcludeDeadDownTrees.CheckStateChanged, chkSpecies_Native.CheckStateChanged, chkSpecies_Concern.CheckStateChanged, chkSpecies_Biological.CheckStateChanged, lstFilterLifecycle.SelectedIndexChanged, lstFilterLifeForm.SelectedIndexChanged, lstFilterGenus.SelectedIndexChanged
        Dim wasLoaded As Boolean = _IsLoaded

        Try
            Cursor.Current = Cursors.WaitCursor

            _IsLoaded = False

            HandleSpeciesChanges()

            _IsLoaded = wasLoaded

            If _IsLoaded Then
            End If

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            _IsLoaded = wasLoaded
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub lstFilterSpecies_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFilterSpecies.SelectedIndexChanged
        Try
            If _IsLoaded Then
                Cursor.Current = Cursors.WaitCursor
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Unchecking the box clears the pick list selection. That raises
    ''' cboPickList_SelectedIndexChanged and so reapplies the species filter without the pick list.
    ''' Checking the box alone changes nothing here.
    ''' </summary>
    Private Sub chkUsePicklist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsePicklist.CheckedChanged
        Try
            If chkUsePicklist.Checked Then
            Else
                cboPickList.SelectedIndex = -1
            End If
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a pick list ticks chkUsePicklist so the box matches the combo, then reapplies the
    ''' species filter. When the selection is cleared, the box is left as it is.
    ''' </summary>
    Private Sub cboPickList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPickList.SelectedIndexChanged
        Try
            Cursor.Current = Cursors.WaitCursor
            If cboPickList.SelectedItem IsNot Nothing Then
                chkUsePicklist.Checked = True
            End If
            HandleSpeciesChanges()
            lstFilterSpecies.ClearSelected()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The macroplot list is rebound first, then MakeSpeciesFilter runs, and
    ''' BindGenusControl builds genera from _SpeciesGuids as it stands after that. Clearing the life
    ''' cycle and life form selections afterwards can raise Species_SelectedIndexChanged, which runs
    ''' HandleSpeciesChanges.
    ''' </summary>
    Private Sub HandlePlotChanges()
        Try
            BindMacroplotControl()
            MakeSpeciesFilter()

            BindGenusControl()
            lstFilterLifecycle.ClearSelected()
            lstFilterLifeForm.ClearSelected()
            lstFilterSpecies.ClearSelected()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Reapplies the species filter and relabels the three tri-state attribute checkboxes to show
    ''' their filter. Indeterminate means not filtered (grey), Checked means only matching species
    ''' (white), and Unchecked means matching species are excluded (almond). The other three species
    ''' checkboxes keep their labels.
    ''' </summary>
    Private Sub HandleSpeciesChanges()
        Try
            MakeSpeciesFilter()
            lstFilterSpecies.ClearSelected()

            'Update the Species Attribute Options Checkboxes
            Select Case chkSpecies_Biological.CheckState
                Case CheckState.Indeterminate
                    chkSpecies_Biological.Text = "Biological not filtered"
                    chkSpecies_Biological.BackColor = System.Drawing.Color.LightGray
                Case CheckState.Checked
                    chkSpecies_Biological.Text = "Biological only"
                    chkSpecies_Biological.BackColor = System.Drawing.Color.White
                Case CheckState.Unchecked
                    chkSpecies_Biological.Text = "Biological excluded"
                    chkSpecies_Biological.BackColor = System.Drawing.Color.BlanchedAlmond
            End Select
            Select Case chkSpecies_Concern.CheckState
                Case CheckState.Indeterminate
                    chkSpecies_Concern.Text = "Concern not filtered"
                    chkSpecies_Concern.BackColor = System.Drawing.Color.LightGray
                Case CheckState.Checked
                    chkSpecies_Concern.Text = "Concern only"
                    chkSpecies_Concern.BackColor = System.Drawing.Color.White
                Case CheckState.Unchecked
                    chkSpecies_Concern.Text = "Concern excluded"
                    chkSpecies_Concern.BackColor = System.Drawing.Color.BlanchedAlmond
            End Select
            Select Case chkSpecies_Native.CheckState
                Case CheckState.Indeterminate
                    chkSpecies_Native.Text = "Nativity not filtered"
                    chkSpecies_Native.BackColor = System.Drawing.Color.LightGray
                Case CheckState.Checked
                    chkSpecies_Native.Text = "Native only"
                    chkSpecies_Native.BackColor = System.Drawing.Color.White
                Case CheckState.Unchecked
                    chkSpecies_Native.Text = "Native excluded"
                    chkSpecies_Native.BackColor = System.Drawing.Color.BlanchedAlmond
            End Select

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


#End Region


End Class
End Namespace
