Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

Namespace WinControls.MacroPlot
    ''' <summary>
    ''' Dialog that splits the MacroPlot table into available and assigned grids, driven by a list
    ''' of plot Guids. Add and remove change that list as they happen, whichever button closes the
    ''' dialog.
    ''' </summary>
    Public Class MacroPlotSelector

#Region " Declarations "

#Region " Internals "

        ''' <summary>
        ''' This is the caller's own list object, not a copy, so every add and remove here is seen
        ''' by the caller and by MacroPlotGuids.
        ''' </summary>
        Private _MacroPlotGuidList As List(Of Guid)

#End Region   'Internals


#End Region   'Declarations

#Region " Initialization "

        ''' <summary>
        ''' Macro Plot Constructor
        ''' </summary>
        ''' <param name="MacroPlotGuids"> ref list guids that are already assigned</param>
        ''' <remarks>Passing in list by reference so that changes can be returned and maintained</remarks>
        Public Sub New(ByRef MacroPlotGuids As List(Of Guid))

            InitializeComponent()
            ' If Nothing is passed, nothing fails here; the first Count in FilterMacroPlots
            ' throws, gets logged, and both grids stay unfiltered.
            Try
                'assign incoming list to internal variable.
                _MacroPlotGuidList = MacroPlotGuids
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

#End Region   'Initialization

#Region " Form Level Methods "
        ''' <summary>
        ''' Macro Plot Selection form load
        ''' gets the datasource for the macro plot data view
        ''' </summary>
        ''' <param name="sender">it's a sender</param>
        ''' <param name="e">it's an event</param>
        ''' <remarks></remarks>
        Private Sub MacroPlotSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

            ' Both binding sources point at the same MacroPlot table; only the filters from
            ' FilterMacroPlots decide which grid shows a row.
            Try
                'set the title bar of the form
                Me.Text = My.Application.gbl_CurrentSolutionName & " | " & Me.Text

                'Get the table name (this is the table/database object name)
                'macroplot_Assigned
                Me.MacroplotAssignedBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
                'set the datasource object
                Me.MacroplotAssignedBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
                'set the datagridview datasource
                Me.dtgMacroPlotsAssigned.DataSource = Me.MacroplotAssignedBindingSource
                'macroplot_Avaliable
                'Get the table name (this is the table/database object name)
                Me.MacroplotAvaliableBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
                'set the datasource object
                Me.MacroplotAvaliableBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
                'set the datagridview datasource
                Me.dtgMacroPlotsAvaliable.DataSource = Me.MacroplotAvaliableBindingSource

                'Set up the filters so that the datasources aren't populated with everything.
                FilterMacroPlots()

            Catch ex As Exception
                LogExceptionInFormLoad(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Remvoes macro plot from plot selector
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">activate event</param>
        ''' <remarks>added to handle the remove button being clicked or the remove toobar item being activated</remarks>
        Private Sub mnbMacroPlotRemove_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMacroPlotRemove.Activate

            ' Acts only when exactly one assigned row is selected; an empty Guid means no
            ' selection, and a Guid not in the list leaves the list as it is.
            Try
                Dim _GuidTemp As Guid
                'get the selected plot
                _GuidTemp = GetSelectedAssignedMacroPlot()
                'if selected plot isn't empty
                If Not _GuidTemp.Equals(Guid.Empty) Then
                    'if the list has the plot already
                    If _MacroPlotGuidList.Contains(_GuidTemp) = True Then
                        'remove from list
                        _MacroPlotGuidList.Remove(_GuidTemp)
                        'refilter lists
                        FilterMacroPlots()
                    End If
                End If

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' adds macro plots
        ''' </summary>
        ''' <param name="sender">sender</param>
        ''' <param name="e">activate event</param>
        ''' <remarks>Added to handle the add button being clicked or the add toolbar item being activated</remarks>
        Private Sub mnbMacroPlotAdd_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMacroPlotAdd.Activate

            ' The Contains check keeps each Guid in the list at most once, so the list matches the
            ' assigned grid one to one.
            Try
                Dim _GuidTemp As Guid
                'get selected plot
                _GuidTemp = GetSelectedAvaliableMacroPlot()
                'if the selected plot isnt empty
                If Not _GuidTemp.Equals(Guid.Empty) Then
                    'if the list doesn't have the plot already
                    If _MacroPlotGuidList.Contains(_GuidTemp) = False Then
                        'insert into list
                        _MacroPlotGuidList.Add(_GuidTemp)
                        'refilter lists
                        FilterMacroPlots()
                    End If
                End If

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

        End Sub

        Private Sub btnAddMacroplot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMacroplot.Click

            Try
                ' The button reuses the toolbar handler; the handler never reads sender, so
                ' passing the button's sender is harmless.
                mnbMacroPlotAdd_Activate(sender, e)
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnRemoveMacroplot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveMacroplot.Click

            Try
                mnbMacroPlotRemove_Activate(sender, e)
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
            Try
                ' Setting DialogResult closes a form shown with ShowDialog; the caller then reads
                ' MacroPlotGuids.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Try
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
#End Region

#Region " Methods "
        ''' <summary>
        ''' Macro Plot Filter Method
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub FilterMacroPlots()
            ' The available filter is always the negation of the assigned filter, so each row
            ' appears in exactly one grid. For example, with list {A, B} assigned shows A and B
            ' and available shows every other plot. With an empty list, assigned matches only
            ' Guid.Empty, so it shows no plot rows unless a row has that Guid, and an empty filter
            ' string shows every row as available.
            Try
                'if the list is empty
                If _MacroPlotGuidList.Count = 0 Then
                    'blank out the assigned filter
                    Me.MacroplotAssignedBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, Guid.Empty)
                    'select everything
                    Me.MacroplotAvaliableBindingSource.Filter = ""
                Else 'if there are plots in the list
                    'select the plots in the list
                    Me.MacroplotAssignedBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, _MacroPlotGuidList, False)
                    'select the plots not in the list
                    Me.MacroplotAvaliableBindingSource.Filter = "NOT (" & Me.MacroplotAssignedBindingSource.Filter & ")"
                End If

                'format the macroplots under the cureenet datainstace
                Utils.DataGridView_Helpers.FormatGrid(Me.dtgMacroPlotsAssigned, My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName, Nothing)
                ' Runs again after every add and remove, not only on load.
                Utils.DataGridView_Helpers.FormatGrid(Me.dtgMacroPlotsAvaliable, My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName, Nothing)

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Gets selected macro plot from "Avaliable" datagrid
        ''' </summary>
        ''' <returns>Guid of selected plot</returns>
        ''' <remarks> returns empty guid if nothing selected</remarks>
        Private Function GetSelectedAvaliableMacroPlot() As Guid
            Try
                ' Exactly one selected row is required; with several rows selected this returns
                ' Guid.Empty and add or remove does nothing.
                If dtgMacroPlotsAvaliable.SelectedRows.Count = 1 Then
                    'get version of database source with newly added data
                    Dim drv As DataRowView = CType(dtgMacroPlotsAvaliable.SelectedRows(0).DataBoundItem, DataRowView)
                    'return the guid of the selected plot
                    Return CType(drv(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName), Guid)
                Else
                    Return Guid.Empty
                End If
            Catch ex As Exception
                ' After a logged exception the function ends without a Return, so it yields the
                ' default Guid, which is Guid.Empty, and callers treat it as no selection.
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        ''' <summary>
        ''' Gets selected macro plot from "Assigned" datagrid
        ''' </summary>
        ''' <returns>Guid of selected plot</returns>
        ''' <remarks>returns empty guid if nothing selected</remarks>
        Private Function GetSelectedAssignedMacroPlot() As Guid
            Try
                If dtgMacroPlotsAssigned.SelectedRows.Count = 1 Then
                    'get version of database source with newly added data
                    Dim drv As DataRowView = CType(dtgMacroPlotsAssigned.SelectedRows(0).DataBoundItem, DataRowView)
                    'return the guid of selected plot
                    Return CType(drv(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName), Guid)
                Else
                    Return Guid.Empty
                End If
            Catch ex As Exception
                ' Same as above: a failure reads as no selection.
                LogExceptionInFunction(ex, False)
            End Try
        End Function


#End Region


#Region "Properties"
        ''' <summary>
        ''' Macro Plot Read only list of Guids property
        ''' </summary>
        ''' <value></value>
        ''' <returns>List of Guids</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property MacroPlotGuids() As List(Of Guid)
            Get
                ' Returns the same list instance passed to the constructor, including every change
                ' made in the dialog.
                Return _MacroPlotGuidList
            End Get
        End Property

#End Region

    End Class

End Namespace
