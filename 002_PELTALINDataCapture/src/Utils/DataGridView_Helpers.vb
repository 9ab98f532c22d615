' Sets up the columns of DataGridView grids for the application's data tables and query results.
' It sets header text, the visible order and widths, hides key columns, and swaps some generated
' columns for lookup or fixed-list combo columns, or for plain text box columns. FormatGrid is the
' single public entry point and picks one private routine by table name. Each routine reads table
' and lookup definitions from My.Application.CurrentPELTALINDataInstance and looks up the grid's
' existing columns by name, so the grid must already be bound and have its columns before the
' call. Each Format routine catches and logs its own exceptions instead of throwing.
' GetDataGridViewInControl separately finds the first grid inside a control tree.
Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule
Namespace Utils
    ''' <summary>
    ''' The module keeps no fields of its own. The only thing that outlives a call is the
    ''' CellFormatting handler attached to a local species grid by FormatLocalSpeciesGrid.
    ''' </summary>
    Public Module DataGridView_Helpers

#Region "Format Data Grids"

        ''' <summary>
        ''' Sets up the columns (headers, order, visibility and lookup combos) of a grid for the given table
        ''' </summary>
        ''' <param name="DataGrid"></param>
        ''' <param name="TableName"></param>
        ''' <param name="DT"></param>
        ''' <remarks></remarks>
        Public Sub FormatGrid(ByRef DataGrid As System.Windows.Forms.DataGridView, _
                              ByVal TableName As String, _
                              Optional ByRef DT As System.Data.DataTable = Nothing)
            ' Any exception raised during the dispatch or by the chosen routine is logged here and
            ' not rethrown. This includes the NotImplementedException below. A caller therefore
            ' cannot tell from the call alone whether the grid was formatted.
            Try
                ' Inside this With block, a leading dot means the main data set of the current
                ' instance. The Method and Protocol cases take their table names from the protocol
                ' data set reached through ProtocolDataInstance instead.
                With My.Application.CurrentPELTALINDataInstance.DataSet
                    ' Cases are tested from top to bottom, and the first one whose table name
                    ' equals TableName wins. The two literal keys, Classify and QueryBuilder,
                    ' serve grids whose columns do not come from one data set table.
                    Select Case TableName
                        Case .MacroPlot.TableName
                            FormatMacroPlotGrid(DataGrid)
                        Case .LocalSpecies.TableName
                            FormatLocalSpeciesGrid(DataGrid)
                        ' This is matched against the Method table name of the protocol data set.
                        ' The routine it calls also takes its LU_Shape lookup from that same
                        ' protocol data set.
                        Case My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.TableName
                            FormatMethodGrid(DataGrid)
                        Case My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.TableName
                            FormatProtocolGrid(DataGrid)
                        Case .MonitoringStatus.TableName
                            FormatMonitoringStatusGrid(DataGrid)
                        Case .SampleEvent.TableName
                            FormatSampleEventGrid(DataGrid)
                        Case .MasterSpecies.TableName
                            FormatMasterSpeciesGrid(DataGrid)
                        ' Classify and QueryBuilder are the only cases that pass DT on.
                        ' FormatClassifyGrid returns without changes when DT is Nothing.
                        ' FormatQueryBuilderGrid receives DT but formats from the grid's own
                        ' columns.
                        Case "Classify"
                            FormatClassifyGrid(DataGrid, DT)
                        Case "QueryBuilder"
                            FormatQueryBuilderGrid(DataGrid, DT)
                        Case Else
                            ' An unknown table name throws here, but the catch below logs it at
                            ' once. The grid is left with its generated columns, headers and
                            ' order.
                            Throw New NotImplementedException
                    End Select
                End With
            Catch ex As Exception
                ' The False argument is the same one passed by every catch in this module.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' In the macro plot grid, the key, location, GPS and terrain fields are hidden. Name,
        ''' purpose, type, dates, elevation, comment and the eight UV fields are laid out in that
        ''' order from DisplayIndex 1 to 15.
        ''' </summary>
        Private Sub FormatMacroPlotGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                ' Each column is fetched by its data set column name. The grid gives Nothing for a
                ' name it lacks, and the next With then throws. So one missing column ends the
                ' routine at that point, and every column after it keeps its generated header and
                ' position.
                Dim MacroPlot As PELTALINDataAccess.PELTALINDataSet.MacroPlotDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot
                Dim colData As DataGridViewColumn

                'MacroPlotGUID
                colData = DataGrid.Columns(MacroPlot.MacroPlot_GUIDColumn.ColumnName)
                With colData
                    ' Hidden columns are not removed. They stay bound, so their values are still
                    ' in each row, but they take no screen space.
                    .Visible = False
                End With

                'RegistratioUnitGUID
                colData = DataGrid.Columns(MacroPlot.MacroPlot_RegistrationUnit_GUIDColumn.ColumnName)
                ' The registration unit key is hidden like the plot's own key.
                With colData
                    .Visible = False
                End With

                'Name
                colData = DataGrid.Columns(MacroPlot.MacroPlot_NameColumn.ColumnName)
                With colData
                    .HeaderText = "Name"
                    ' Assigning a DisplayIndex shifts the other columns to make room. Because the
                    ' assignments below run in ascending order (1, 2, 3 and so on), each one
                    ' settles its column after the ones already placed.
                    .DisplayIndex = 1
                    ' The width is only raised, never lowered. A generated width of 100 becomes
                    ' 240, while a width of 300 stays 300.
                    If .Width < 240 Then
                        .Width = 240
                    End If
                End With

                'Purpose
                colData = DataGrid.Columns(MacroPlot.MacroPlot_PurposeColumn.ColumnName)
                With colData
                    .HeaderText = "Purpose"
                    .DisplayIndex = 2
                End With

                'LocatedBy
                colData = DataGrid.Columns(MacroPlot.MacroPlot_LocatedByColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Type
                colData = DataGrid.Columns(MacroPlot.MacroPlot_TypeColumn.ColumnName)
                With colData
                    .HeaderText = "Type"
                    .DisplayIndex = 3
                End With

                'DD_Lat
                colData = DataGrid.Columns(MacroPlot.MacroPlot_DD_LatColumn.ColumnName)
                ' The coordinate and GPS quality fields are hidden in this grid.
                ' FormatQueryBuilderGrid shows them when a query result includes them.
                With colData
                    .Visible = False
                End With

                'DD_Long
                colData = DataGrid.Columns(MacroPlot.MacroPlot_DD_LongColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'UTM_X
                colData = DataGrid.Columns(MacroPlot.MacroPlot_UTM_XColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'UTM_Y
                colData = DataGrid.Columns(MacroPlot.MacroPlot_UTM_YColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'UTmzone
                colData = DataGrid.Columns(MacroPlot.MacroPlot_UTMzoneColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'PDOP
                colData = DataGrid.Columns(MacroPlot.MacroPlot_PDOPColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Precision
                colData = DataGrid.Columns(MacroPlot.MacroPlot_PrecisionColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'DateIn
                colData = DataGrid.Columns(MacroPlot.MacroPlot_DateInColumn.ColumnName)
                With colData
                    ' Date In and Date Out go to slots 4 and 5, right after Type at 3.
                    .HeaderText = "Date In"
                    .DisplayIndex = 4
                End With

                'DateOut
                colData = DataGrid.Columns(MacroPlot.MacroPlot_DateOutColumn.ColumnName)
                With colData
                    .HeaderText = "Date Out"
                    .DisplayIndex = 5
                End With

                'Elevation
                colData = DataGrid.Columns(MacroPlot.MacroPlot_ElevationColumn.ColumnName)
                With colData
                    .HeaderText = "Elevation"
                    .DisplayIndex = 6
                End With

                'Azimuth
                colData = DataGrid.Columns(MacroPlot.MacroPlot_AzimuthColumn.ColumnName)
                With colData
                    ' Azimuth through Directions are all hidden, so Comment at slot 7 is the next
                    ' visible column after Elevation at 6.
                    .Visible = False
                End With

                'Aspect
                colData = DataGrid.Columns(MacroPlot.MacroPlot_AspectColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'SlopeHill
                colData = DataGrid.Columns(MacroPlot.MacroPlot_SlopeHillColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'SlopeTransect
                colData = DataGrid.Columns(MacroPlot.MacroPlot_SlopeTransectColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'StartPoint
                colData = DataGrid.Columns(MacroPlot.MacroPlot_StartPointColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Directions
                colData = DataGrid.Columns(MacroPlot.MacroPlot_DirectionsColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Comment
                colData = DataGrid.Columns(MacroPlot.MacroPlot_CommentColumn.ColumnName)
                With colData
                    .HeaderText = "Comment"
                    .DisplayIndex = 7
                End With

                'UV 1-8
                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV1Column.ColumnName)
                ' The eight user value columns take DisplayIndex 8 to 15 in sequence, directly
                ' after Comment at 7.
                With colData
                    .HeaderText = "UV 1"
                    .DisplayIndex = 8
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV2Column.ColumnName)
                With colData
                    .HeaderText = "UV 2"
                    .DisplayIndex = 9
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV3Column.ColumnName)
                With colData
                    .HeaderText = "UV 3"
                    .DisplayIndex = 10
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV4Column.ColumnName)
                With colData
                    .HeaderText = "UV 4"
                    .DisplayIndex = 11
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV5Column.ColumnName)
                With colData
                    .HeaderText = "UV 5"
                    .DisplayIndex = 12
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV6Column.ColumnName)
                With colData
                    .HeaderText = "UV 6"
                    .DisplayIndex = 13
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV7Column.ColumnName)
                With colData
                    .HeaderText = "UV 7"
                    .DisplayIndex = 14
                End With

                colData = DataGrid.Columns(MacroPlot.MacroPlot_UV8Column.ColumnName)
                With colData
                    .HeaderText = "UV 8"
                    .DisplayIndex = 15
                End With

            Catch ex As Exception
                ' Changes made before a failure stay on the grid. Nothing is rolled back, so a
                ' failure part way through leaves a partly formatted grid.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' In the protocol grid, only the name and description are shown. The key, the production
        ''' and retired flags and the contact key stay bound but hidden.
        ''' </summary>
        Private Sub FormatProtocolGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                ' This routine reads its table from the protocol data set held by the current
                ' instance, not from the main data set used by the macro plot routine.
                Dim Protocol As ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol
                Dim colData As DataGridViewColumn

                'ProtocolGUID
                colData = DataGrid.Columns(Protocol.Protocol_GUIDColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Production
                colData = DataGrid.Columns(Protocol.Protocol_ProductionColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Retired
                colData = DataGrid.Columns(Protocol.Protocol_RetiredColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Name
                colData = DataGrid.Columns(Protocol.Protocol_NameColumn.ColumnName)
                With colData
                    .HeaderText = "Name"
                    .DisplayIndex = 2
                    ' Unlike the macro plot Name, this width is set outright to 250, whether the
                    ' generated width was smaller or larger.
                    .Width = 250
                End With

                'Description
                colData = DataGrid.Columns(Protocol.Protocol_DescriptionColumn.ColumnName)
                With colData
                    .HeaderText = "Description"
                    .DisplayIndex = 3
                End With

                'Contact GUID
                colData = DataGrid.Columns(Protocol.Protocol_Contact_GUIDColumn.ColumnName)
                With colData
                    .Visible = False
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' In the method grid, the generated shape key column is replaced by a lookup combo. The
        ''' combo shows shape names while the row still stores the shape GUID.
        ''' </summary>
        Private Sub FormatMethodGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                Dim Method As ProtocolManagerDataAccess.PMDataSet.MethodDataTable = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method
                Dim colData As DataGridViewColumn

                'MethodGUID
                colData = DataGrid.Columns(Method.Method_GUIDColumn.ColumnName)
                ' The method key and the production flag are hidden. Name at 1, Shape at 2,
                ' Description at 3, Single Record at 4 and Unit System at 5 form the visible
                ' order.
                With colData
                    .Visible = False
                End With

                'Production
                colData = DataGrid.Columns(Method.Method_ProductionColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Name
                colData = DataGrid.Columns(Method.Method_NameColumn.ColumnName)
                With colData
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With

                'Shape_GUID
                colData = DataGrid.Columns(Method.Method_Shape_GUIDColumn.ColumnName)
                ' The generated column is removed before the combo is added. The combo binds to
                ' the same data property, so the field it edits is unchanged and only the way the
                ' value is shown differs.
                DataGrid.Columns.Remove(colData)

                Dim shapeCombo As New DataGridViewComboBoxColumn
                With shapeCombo
                    ' DisplayStyle Nothing draws the cell like plain text, with no drop-down
                    ' button, until the cell enters edit mode.
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing

                    .DisplayIndex = 2
                    .HeaderText = "Shape"
                    ' The combo's Name is a literal here, not taken from the data set. Any later
                    ' lookup of this column by name must use this exact string.
                    .Name = "Method_Shape_GUID"
                    .DataPropertyName = Method.Method_Shape_GUIDColumn.ColumnName
                    ' DataSource, DisplayMember and ValueMember make each cell show the matching
                    ' shape's name. The cell's stored GUID is matched against LU_Shape_GUID, and
                    ' the LU_Shape_Name of that row is displayed.
                    .DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Shape
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Shape.LU_Shape_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Shape.LU_Shape_GUIDColumn.ColumnName
                    ' hasFrozenAfter runs before the combo is added, so it sees only the existing
                    ' columns. If any of them is frozen at a display index above 2, the combo is
                    ' frozen too, which keeps the frozen columns a contiguous block on the left.
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                ' Add puts the combo at the end of the collection. The DisplayIndex set above
                ' decides where it appears on screen.
                DataGrid.Columns.Add(shapeCombo)


                'Description
                colData = DataGrid.Columns(Method.Method_DescriptionColumn.ColumnName)
                With colData
                    .HeaderText = "Description"
                    .DisplayIndex = 3
                End With

                'RecordCount
                colData = DataGrid.Columns(Method.Method_RecordCountColumn.ColumnName)
                With colData
                    ' RecordCount is hidden, so the only visible columns are the five placed in
                    ' this routine.
                    .Visible = False
                End With

                'SingleRecord
                colData = DataGrid.Columns(Method.Method_SingleRecordColumn.ColumnName)
                With colData
                    .HeaderText = "Single Record"
                    .DisplayIndex = 4
                End With

                'UnitSystem
                colData = DataGrid.Columns(Method.Method_UnitSystemColumn.ColumnName)
                With colData
                    .HeaderText = "Unit System"
                    .DisplayIndex = 5
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' In the monitoring status grid, the prefix, base and suffix text columns are replaced by
        ''' combos whose choices are fixed strings. Order, comment and three UV columns follow at
        ''' slots 4 to 8.
        ''' </summary>
        Private Sub FormatMonitoringStatusGrid(ByRef datagrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                Dim monitoringStatus As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
                Dim colData As DataGridViewColumn

                'Status GUID
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_GUIDColumn.ColumnName)
                With colData
                    ' Both key columns are hidden. The status parts start at slot 1.
                    .Visible = False
                End With


                'ProjectUnit GUID
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Prefix
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_PrefixColumn.ColumnName)
                ' The new combo takes the old column's Name, so later lookups by that name still
                ' work. It carries none of the removed column's other settings.
                datagrid.Columns.Remove(colData)

                Dim prefixCombo As New DataGridViewComboBoxColumn
                With prefixCombo
                    ' DisplayStyle ComboBox draws a drop-down button in every cell. The lookup
                    ' combos elsewhere in this module use Nothing instead.
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                    .DisplayIndex = 1
                    .HeaderText = "Prefix"
                    ' Name and DataPropertyName are both the table's column name. The combo
                    ' therefore replaces the old column under the same key and edits the same
                    ' field.
                    .Name = monitoringStatus.MonitoringStatus_PrefixColumn.ColumnName
                    .DataPropertyName = monitoringStatus.MonitoringStatus_PrefixColumn.ColumnName
                    ' With Items instead of a DataSource, the cell stores the chosen string
                    ' itself. A row whose stored text matches none of the items makes the grid
                    ' raise its DataError event when that cell is shown.
                    .Items.Add("Post")
                    .Items.Add("Pre")
                    .Items.Add("Re")
                End With
                ' The DisplayIndex of 1 set beforehand puts the prefix combo first among the
                ' status parts, even though Add places it at the end of the collection.
                datagrid.Columns.Add(prefixCombo)

                'Base
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_BaseColumn.ColumnName)
                datagrid.Columns.Remove(colData)

                Dim baseCombo As New DataGridViewComboBoxColumn
                With baseCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                    .DisplayIndex = 2
                    .HeaderText = "Base"
                    .Name = monitoringStatus.MonitoringStatus_BaseColumn.ColumnName
                    .DataPropertyName = monitoringStatus.MonitoringStatus_BaseColumn.ColumnName
                    ' Items appear in the drop-down in the order they are added.
                    .Items.Add("Disturbance")
                    .Items.Add("Burn")
                    .Items.Add("Inventory")
                    .Items.Add("Measurement")
                    .Items.Add("Treatment")
                End With
                ' The base combo sits at slot 2, between the prefix and suffix combos.
                datagrid.Columns.Add(baseCombo)

                'Suffix
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_SuffixColumn.ColumnName)
                datagrid.Columns.Remove(colData)

                Dim suffixCombo As New DataGridViewComboBoxColumn
                With suffixCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                    .DisplayIndex = 3
                    .HeaderText = "Suffix"
                    .Name = monitoringStatus.MonitoringStatus_SuffixColumn.ColumnName
                    .DataPropertyName = monitoringStatus.MonitoringStatus_SuffixColumn.ColumnName

                    ' The suffixes run from Year01 to Year10 with two digits each. Plain text
                    ' comparison of stored suffixes therefore follows year order, with Year02
                    ' before Year10.
                    .Items.Add("Year01")
                    .Items.Add("Year02")
                    .Items.Add("Year03")
                    .Items.Add("Year04")
                    .Items.Add("Year05")
                    .Items.Add("Year06")
                    .Items.Add("Year07")
                    .Items.Add("Year08")
                    .Items.Add("Year09")
                    .Items.Add("Year10")
                End With
                ' The suffix combo at slot 3 completes the prefix, base and suffix sequence at
                ' slots 1, 2 and 3.
                datagrid.Columns.Add(suffixCombo)

                'Order
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_OrderColumn.ColumnName)
                With colData
                    .HeaderText = "Order"
                    ' Order, Comment and the three UV columns continue from slot 4 after the three
                    ' combos.
                    .DisplayIndex = 4
                End With

                'Comment
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_CommentColumn.ColumnName)
                With colData
                    .HeaderText = "Comment"
                    .DisplayIndex = 5
                End With

                'UV 1
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_UV1Column.ColumnName)
                With colData
                    .HeaderText = "UV 1"
                    .DisplayIndex = 6
                End With

                'UV 2
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_UV2Column.ColumnName)
                With colData
                    .HeaderText = "UV 2"
                    .DisplayIndex = 7
                End With

                'UV 3
                colData = datagrid.Columns(monitoringStatus.MonitoringStatus_UV3Column.ColumnName)
                With colData
                    .HeaderText = "UV 3"
                    .DisplayIndex = 8
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' The sample event grid shows date, macro plot, team and comment. The stored plot GUID is
        ''' displayed through a combo bound to the MacroPlot table.
        ''' </summary>
        Private Sub FormatSampleEventGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                Dim sampleEvent As PELTALINDataAccess.PELTALINDataSet.SampleEventDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
                Dim colData As DataGridViewColumn

                'SampleEvent_GUID
                colData = DataGrid.Columns(sampleEvent.SampleEvent_GUIDColumn.ColumnName)
                ' Only the sample event's own key is hidden. The date takes the first slot after
                ' it.
                With colData
                    .Visible = False
                End With

                'Date
                colData = DataGrid.Columns(sampleEvent.SampleEvent_DateColumn.ColumnName)
                With colData
                    .HeaderText = "Date"
                    .DisplayIndex = 1
                End With

                'Macroplot
                colData = DataGrid.Columns(sampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName)
                ' The plot key column is removed and rebuilt as a lookup combo. Plot names come
                ' only from the MacroPlot table of the same data instance.
                DataGrid.Columns.Remove(colData)

                Dim plotCombo As New DataGridViewComboBoxColumn
                With plotCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing

                    .DisplayIndex = 2
                    .HeaderText = "Macroplot"
                    .Name = "SampleEvent_Plot_GUID"
                    .DataPropertyName = sampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName
                    ' Each row's plot GUID is matched against MacroPlot_GUID and shown as that
                    ' plot's MacroPlot_Name.
                    .DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName
                    ' With DisplayIndex 2, the combo is frozen only if some existing column beyond
                    ' slot 2 is frozen.
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(plotCombo)

                'Who
                colData = DataGrid.Columns(sampleEvent.SampleEvent_WhoColumn.ColumnName)
                With colData
                    ' The Who field is presented under the header Team.
                    .HeaderText = "Team"
                    .DisplayIndex = 3
                End With

                'Comment
                colData = DataGrid.Columns(sampleEvent.SampleEvent_CommentColumn.ColumnName)
                With colData
                    .HeaderText = "Comment"
                    .DisplayIndex = 4
                End With

                'UV 1-3
                colData = DataGrid.Columns(sampleEvent.SampleEvent_UV1Column.ColumnName)
                ' The three UV columns follow at slots 5, 6 and 7, after Comment at 4.
                With colData
                    .HeaderText = "UV 1"
                    .DisplayIndex = 5
                End With

                colData = DataGrid.Columns(sampleEvent.SampleEvent_UV2Column.ColumnName)
                With colData
                    .HeaderText = "UV 2"
                    .DisplayIndex = 6
                End With

                colData = DataGrid.Columns(sampleEvent.SampleEvent_UV3Column.ColumnName)
                With colData
                    .HeaderText = "UV 3"
                    .DisplayIndex = 7
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The master species grid gets fixed widths and starts at DisplayIndex 0 with the symbol
        ''' columns. The life form key columns become combos bound to LU_LifeForm.
        ''' </summary>
        Private Sub FormatMasterSpeciesGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                Dim specieslist As PELTALINDataAccess.PELTALINDataSet.MasterSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies
                Dim colData As DataGridViewColumn

                'GUID
                colData = DataGrid.Columns(specieslist.MasterSpecies_GUIDColumn.ColumnName)
                ' Both GUID columns are hidden. Symbol then takes slot 0 and is the first visible
                ' column.
                With colData
                    .Visible = False
                End With

                'Plants GUID
                colData = DataGrid.Columns(specieslist.MasterSpecies_PLANTS_GUIDColumn.ColumnName)
                With colData
                    .Visible = False
                End With

                'Symbol
                colData = DataGrid.Columns(specieslist.MasterSpecies_SymbolColumn.ColumnName)
                With colData
                    .HeaderText = "Symbol"
                    .DisplayIndex = 0
                    .Width = 60
                End With

                'Symbol Key
                colData = DataGrid.Columns(specieslist.MasterSpecies_SymbolKeyColumn.ColumnName)
                ' SymbolKey and Synonym SymbolKey are fixed at 60 like Symbol, so the three short
                ' code columns stay narrow.
                With colData
                    .HeaderText = "SymbolKey"
                    .DisplayIndex = 1
                    .Width = 60
                End With

                'Synonym Symbol Key
                colData = DataGrid.Columns(specieslist.MasterSpecies_Synonym_SymbolKeyColumn.ColumnName)
                With colData
                    .HeaderText = "Synonym SymbolKey"
                    .DisplayIndex = 2
                    .Width = 60
                End With

                'ScientificName
                colData = DataGrid.Columns(specieslist.MasterSpecies_ScientificNameColumn.ColumnName)
                ' Scientific Name is the widest column in this grid, at 160. Common Name, Genus
                ' and Family follow at 90 each.
                With colData
                    .HeaderText = "Scientific Name"
                    .DisplayIndex = 3
                    .Width = 160
                End With

                'CommonName
                colData = DataGrid.Columns(specieslist.MasterSpecies_CommonNameColumn.ColumnName)
                With colData
                    .HeaderText = "Common Name"
                    .DisplayIndex = 4
                    .Width = 90
                End With

                'Genus
                colData = DataGrid.Columns(specieslist.MasterSpecies_GenusColumn.ColumnName)
                With colData
                    .HeaderText = "Genus"
                    .DisplayIndex = 5
                    .Width = 90
                End With

                'Family
                colData = DataGrid.Columns(specieslist.MasterSpecies_FamilyColumn.ColumnName)
                With colData
                    .HeaderText = "Family"
                    .DisplayIndex = 6
                    .Width = 90
                End With

                'ITIS TSN
                colData = DataGrid.Columns(specieslist.MasterSpecies_ITIS_TSNColumn.ColumnName)
                With colData
                    .HeaderText = "ITIS TSN"
                    .DisplayIndex = 7
                    ' ITIS TSN at slot 7 is the last column before the three life form combos.
                    .Width = 60
                End With

                'Default Lifeform
                DataGrid.Columns.Remove(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn.ColumnName)
                ' Columns.Remove with a name throws if the grid has no column of that name, unlike
                ' the Columns(name) lookups, which give Nothing. The catch then ends the routine
                ' with the remaining columns unformatted.
                Dim defaultLifeFormCombo As New DataGridViewComboBoxColumn
                With defaultLifeFormCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                    .DisplayIndex = 8
                    .HeaderText = "Default Lifeform"
                    ' The combo takes the data column's own name as its Name, so a later lookup by
                    ' the data set column name finds the combo.
                    .Name = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn.ColumnName
                    .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn.ColumnName
                    ' All three life form combos in this grid share LU_LifeForm as their list.
                    ' Each stores LU_LifeForm_GUID in its own field and shows LU_LifeForm_Name.
                    .DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
                    .Width = 80
                    ' With DisplayIndex 8, the combo is frozen only if some existing column beyond
                    ' slot 8 is frozen.
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(defaultLifeFormCombo)


                'Lifeform 2
                DataGrid.Columns.Remove(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm1GUIDColumn.ColumnName)
                ' The LifeForm1 key column is removed just above with no replacement, so that
                ' field has no column in this grid. Only the LifeForm2 column removed here gets a
                ' combo.
                DataGrid.Columns.Remove(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm2GUIDColumn.ColumnName)
                Dim lifeform2Combo As New DataGridViewComboBoxColumn
                With lifeform2Combo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                    .DisplayIndex = 9
                    .HeaderText = "Lifeform 2"
                    .Name = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm2GUIDColumn.ColumnName
                    .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm2GUIDColumn.ColumnName
                    .DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
                    .Width = 80
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(lifeform2Combo)

                'Lifeform 3
                DataGrid.Columns.Remove(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm3GUIDColumn.ColumnName)
                Dim lifeform3Combo As New DataGridViewComboBoxColumn
                With lifeform3Combo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                    ' Lifeform 3 takes slot 10, after Default Lifeform at 8 and Lifeform 2 at 9.
                    .DisplayIndex = 10
                    .HeaderText = "Lifeform 3"
                    .Name = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm3GUIDColumn.ColumnName
                    .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_LifeForm3GUIDColumn.ColumnName
                    .DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
                    .Width = 80
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(lifeform3Combo)

                'Not Biological
                colData = DataGrid.Columns(specieslist.MasterSpecies_NotBiologicalColumn.ColumnName)
                With colData
                    .HeaderText = "Not Biological"
                    ' Not Biological, Nativity, Lifecycle and Preferred Name continue from slot 11
                    ' to 14 with fixed widths.
                    .DisplayIndex = 11
                    .Width = 60
                End With

                'Nativity
                colData = DataGrid.Columns(specieslist.MasterSpecies_NativityColumn.ColumnName)
                With colData
                    .HeaderText = "Nativity"
                    .DisplayIndex = 12
                    .Width = 60
                End With

                'LifeCycle
                colData = DataGrid.Columns(specieslist.MasterSpecies_LifecycleColumn.ColumnName)
                With colData
                    .HeaderText = "Lifecycle"
                    .DisplayIndex = 13
                    .Width = 80
                End With

                'Prefered Name
                colData = DataGrid.Columns(specieslist.MasterSpecies_PreferredNameColumn.ColumnName)
                With colData
                    .HeaderText = "Preferred Name"
                    .DisplayIndex = 14
                    .Width = 60
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The local species grid starts with every column hidden and moved to the end. It then
        ''' reveals only symbol, ITIS TSN, scientific name, common name, preferred life form and
        ''' life cycle, in that order, using a running displayIdx.
        ''' </summary>
        Private Sub FormatLocalSpeciesGrid(ByRef DataGrid As System.Windows.Forms.DataGridView)
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                ' displayIdx starts at 0 and is raised after each of the six shown columns, so
                ' they take slots 0 to 5.
                Dim displayIdx As Integer = 0
                Dim colData As DataGridViewColumn
                Dim specieslist As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies

                'hide all columns that we don't use
                For Each colData In DataGrid.Columns
                    ' Each column in turn is hidden and moved to the last slot. Each move shifts
                    ' the others left, so visiting the columns in collection order leaves them in
                    ' collection order before the shown ones are pulled forward.
                    colData.Visible = False
                    ' Count - 1 is the highest valid DisplayIndex. In a grid of 20 columns, each
                    ' column is given 19 in turn.
                    colData.DisplayIndex = DataGrid.Columns.Count - 1
                Next

                'Symbol
                colData = DataGrid.Columns(specieslist.LocalSpecies_SymbolColumn.ColumnName)
                With colData
                    .HeaderText = "Symbol"
                    .DisplayIndex = displayIdx
                    .Visible = True
                    .Width = 60
                    ' Resizable True lets the user drag this column's edge, whatever the grid's
                    ' own setting is.
                    .Resizable = DataGridViewTriState.True
                End With
                displayIdx = displayIdx + 1

                'ITIS_TSN
                Dim columnName As String = "LSParent_ITIS_TSN" ' the name the species query gives it (Mono finds grid columns by exact case)
                Dim columnManager As Windows.Forms.DataGridViewColumn = Nothing
                ' This column and the scientific name below are not LocalSpecies table columns but
                ' names supplied by the bound result. They are optional, so each is formatted only
                ' when the grid has it.
                If DataGrid.Columns(columnName) IsNot Nothing Then
                    columnManager = DataGrid.Columns(columnName)
                    With columnManager
                        .HeaderText = "ITIS TSN"
                        .DisplayIndex = displayIdx
                        .Visible = True
                        .Width = 60
                        .Resizable = DataGridViewTriState.True
                    End With
                End If
                ' displayIdx advances even when the column is absent. A grid without these two
                ' columns puts Common Name at slot 3, and slots 1 and 2 then go to hidden columns
                ' that take no screen space.
                displayIdx = displayIdx + 1

                'Scientific Name
                columnName = "LSparent_ScientificName"
                ' This name is spelled with a lower-case p, unlike LSParent_ITIS_TSN above. Each
                ' lookup depends on matching the grid column's spelling.
                If DataGrid.Columns(columnName) IsNot Nothing Then
                    columnManager = DataGrid.Columns(columnName)
                    With columnManager
                        .HeaderText = "Scientific Name"
                        .DisplayIndex = displayIdx
                        .Visible = True
                        .Width = 160
                        .Resizable = DataGridViewTriState.True
                    End With
                End If
                displayIdx = displayIdx + 1

                'Common Name
                colData = DataGrid.Columns(specieslist.LocalSpecies_CommonNameColumn.ColumnName)
                ' Common Name is a LocalSpecies table column, found through the data set's name.
                ' Unlike the two optional columns, a grid without it makes this With throw and
                ' ends the routine.
                With colData
                    .HeaderText = "Common Name"
                    .DisplayIndex = displayIdx
                    .Visible = True
                    .Width = 120
                    .Resizable = DataGridViewTriState.True
                End With
                displayIdx = displayIdx + 1


                'Preferred Lifeform
                DataGrid.Columns.Remove(specieslist.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName)
                Dim preferredLifeFormCombo As New DataGridViewComboBoxColumn
                With preferredLifeFormCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                    .DisplayIndex = displayIdx
                    .HeaderText = "Preferred Lifeform"
                    .Name = specieslist.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName
                    .DataPropertyName = specieslist.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName
                    ' Each stored GUID is shown as its LU_LifeForm name through the combo.
                    ' ShowLifeFormName supplies the same name during cell formatting.
                    .DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
                    .DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
                    .ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
                    .Visible = True
                    .Width = 80
                    .Resizable = DataGridViewTriState.True
                    ' Combo columns are not sortable by default. Automatic lets a header click
                    ' sort this column like the text columns.
                    .SortMode = DataGridViewColumnSortMode.Automatic
                    ' The combo is frozen only if an existing column beyond its slot is frozen.
                    ' The hide loop above leaves frozen settings as they were.
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(preferredLifeFormCombo)
                RemoveHandler DataGrid.CellFormatting, AddressOf ShowLifeFormName ' a grid may be formatted again
                ' The handler is attached on both .NET and Mono. It stays on the grid after this
                ' routine returns and runs for every cell the grid formats.
                AddHandler DataGrid.CellFormatting, AddressOf ShowLifeFormName
                displayIdx = displayIdx + 1

                'LifeCycle
                colData = DataGrid.Columns(specieslist.LocalSpecies_LifeCycleColumn.ColumnName)
                With colData
                    .HeaderText = "LifeCycle"
                    ' LifeCycle takes the last of the six shown slots, 5 when all columns were
                    ' found.
                    .DisplayIndex = displayIdx
                    .Visible = True
                    .Width = 100
                    .Resizable = DataGridViewTriState.True
                End With
                displayIdx = displayIdx + 1

                ' Mono orders columns of equal DisplayIndex at random: the shown ones go to the end again, in turn (Mono takes Count as last)
                For Each shownName As String In {specieslist.LocalSpecies_SymbolColumn.ColumnName, "LSParent_ITIS_TSN", "LSparent_ScientificName", specieslist.LocalSpecies_CommonNameColumn.ColumnName, specieslist.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName, specieslist.LocalSpecies_LifeCycleColumn.ColumnName}
                    ' Type.GetType returns Nothing for Mono.Runtime outside Mono, so on .NET the
                    ' loop changes nothing. Under Mono, each found column in this list is sent to
                    ' the end in list order. Every other column is hidden, so the six still appear
                    ' first on screen, from Symbol to LifeCycle.
                    If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso DataGrid.Columns(shownName) IsNot Nothing Then DataGrid.Columns(shownName).DisplayIndex = DataGrid.Columns.Count
                Next

            Catch ex As Exception
                ' Steps done before a failure, such as hiding every column in the first loop, stay
                ' in effect after logging.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Mono's combo cells show the stored value: the preferred life form cells show the life
        ''' form's name, as the combo column's lookup does under .NET.
        ''' </summary>
        Private Sub ShowLifeFormName(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            ' The column is identified by name, which matches because the combo was given the data
            ' column's name as its Name. Cells of other columns, and cells whose value is not a
            ' GUID (such as DBNull for an empty field), are left alone.
            If CType(sender, DataGridView).Columns(e.ColumnIndex).Name <> My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName OrElse Not TypeOf e.Value Is Guid Then Return
            ' FindByLU_LifeForm_GUID looks the GUID up by the table's key. It gives Nothing when
            ' no life form row has that GUID.
            Dim lifeForm As PELTALINDataAccess.PELTALINDataSet.LU_LifeFormRow = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.FindByLU_LifeForm_GUID(CType(e.Value, Guid))
            ' The name is substituted, and FormattingApplied set, only when a row was found, so
            ' the grid shows this text as it is. An unknown GUID falls through to the grid's
            ' normal formatting.
            If lifeForm IsNot Nothing Then e.Value = lifeForm.LU_LifeForm_Name : e.FormattingApplied = True
        End Sub

        ''' <summary>
        ''' The class-break grid shows each row as an operator, a lower cutoff, an operator, an
        ''' upper cutoff and a label. The attribute key and order columns are hidden.
        ''' </summary>
        Private Sub FormatClassifyGrid(ByRef DataGrid As System.Windows.Forms.DataGridView, ByVal ClassifyTable As System.Data.DataTable)
            Try
                ' When the table is Nothing, the routine returns before touching any column.
                ' Otherwise the table is not used, because the columns are found by literal names.
                If ClassifyTable Is Nothing Then Return
                'MethodAttribute_GUID
                Dim colData As DataGridViewColumn = DataGrid.Columns("MethodAttribute_GUID")
                With colData
                    .Visible = False
                End With

                'Order
                colData = DataGrid.Columns("Order")
                With colData
                    ' Order is hidden. Any ordering of the classes is kept in the data and not
                    ' shown.
                    .Visible = False
                End With

                'LowOp
                colData = DataGrid.Columns("LowOp")
                ' The low operator text column is removed so that a combo offering only the
                ' allowed operators can take its place under the same name.
                DataGrid.Columns.Remove(colData)

                Dim lowOpCombo As New DataGridViewComboBoxColumn
                With lowOpCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                    .DisplayIndex = 0
                    ' The operator columns have blank headers, so the header row reads Lower
                    ' Cutoff, Upper Cutoff and Class Label with the operators between them.
                    .HeaderText = ""
                    .Name = "LowOp"
                    .DataPropertyName = "LowOp"
                    ' Only > and >= are offered on the low side, and only <= and < on the high
                    ' side. A row holding >=, 10, <, 20 is displayed from left to right as >= 10 <
                    ' 20.
                    .Items.Add(">")
                    .Items.Add(">=")
                    ' With DisplayIndex 0, any frozen column already in the grid at a higher slot
                    ' makes this combo frozen as well.
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                DataGrid.Columns.Add(lowOpCombo)

                'LowCutoff
                colData = DataGrid.Columns("LowCutoff")
                With colData
                    .HeaderText = "Lower Cutoff"
                    ' Lower Cutoff at 1 sits between the two operator combos at 0 and 2. Upper
                    ' Cutoff at 3 follows the high operator.
                    .DisplayIndex = 1
                End With

                'HighOp
                colData = DataGrid.Columns("HighOp")
                DataGrid.Columns.Remove(colData)

                Dim highOpCombo As New DataGridViewComboBoxColumn
                With highOpCombo
                    .DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                    .DisplayIndex = 2
                    .HeaderText = ""
                    .Name = "HighOp"
                    .DataPropertyName = "HighOp"
                    .Items.Add("<=")
                    .Items.Add("<")
                    .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                End With
                ' The high operator combo is added after Lower Cutoff has been placed, so its
                ' DisplayIndex of 2 lands between the two cutoffs.
                DataGrid.Columns.Add(highOpCombo)

                'HighCutoff
                colData = DataGrid.Columns("HighCutoff")
                With colData
                    .HeaderText = "Upper Cutoff"
                    .DisplayIndex = 3
                End With

                'ClassLabel
                colData = DataGrid.Columns("ClassLabel")
                With colData
                    .HeaderText = "Class Label"
                    ' Class Label at slot 4 is the last placed column.
                    .DisplayIndex = 4
                End With

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' A query result grid is arranged here; its set of columns varies with the query. Each
        ''' known column found by name gets a header, is made visible and is placed at the next free
        ''' display slot. Names the grid lacks are skipped.
        ''' </summary>
        Private Sub FormatQueryBuilderGrid(ByRef DataGrid As System.Windows.Forms.DataGridView, ByVal ClassifyTable As System.Data.DataTable)
            Dim colData As DataGridViewColumn
            Dim convColumns As New List(Of System.Windows.Forms.DataGridViewColumn)
            Try
                ' displayIdx advances only when a column is found, so the placed columns fill
                ' contiguous slots. With only Date and MacroPlot Name in the result, Date takes 0
                ' and MacroPlot Name 1.
                Dim displayIdx As Integer = 0

                'Date
                Dim columnName As String = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName
                ' Result columns not named anywhere in this routine keep their generated header
                ' and visibility.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Date"
                        .DisplayIndex = displayIdx
                        ' Visible is set to True as well, so a column hidden before this call is
                        ' shown again when found.
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Team
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_WhoColumn.ColumnName
                ' The sample event Who field is shown under the header Team, as in
                ' FormatSampleEventGrid.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Team"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SampleEvent Comment
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_CommentColumn.ColumnName
                ' The sample event fields lead the layout, followed by the monitoring status
                ' fields and then the macro plot fields.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "SampleEvent Comment"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SampleEvent UV1
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV1Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "SampleEvent UV1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SampleEvent UV2
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV2Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "SampleEvent UV2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SampleEvent UV3
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV3Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "SampleEvent UV3"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Status Base
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_BaseColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Base"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Name
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName
                ' The status name field is shown under the header Monitoring Status.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Monitoring Status"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Prefix
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_PrefixColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Prefix"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Base
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_BaseColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Base"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Suffix
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_SuffixColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Suffix"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Order
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Order"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status Comment
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_CommentColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status Comment"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status UV1
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_UV1Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status UV1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status UV2
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_UV2Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status UV2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Status UV3
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_UV3Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Status UV3"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Name
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName
                ' The macro plot fields follow the status fields: name, purpose and type first,
                ' then location, dates, terrain, comment and the eight UV values.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Name"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Purpose
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_PurposeColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Purpose"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Type
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_TypeColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Type"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Latitude
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_DD_LatColumn.ColumnName
                ' Latitude, longitude, the UTM values, PDOP and precision are shown here when
                ' present, although FormatMacroPlotGrid hides them.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Latitude"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Longitude
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_DD_LongColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Longitude"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UTM_X
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UTM_XColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UTM X"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UTM_Y
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UTM_YColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UTM Y"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UTM Zone
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UTMzoneColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UTM Zone"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot PDOP
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_PDOPColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot PDOP"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Error
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_PrecisionColumn.ColumnName
                ' The precision field appears under the header MacroPlot Error.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Error"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Date In
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_DateInColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Date In"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Elevation
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_ElevationColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Elevation"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Azimuth
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_AzimuthColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Azimuth"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Aspect
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_AspectColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Aspect"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Hill Slope
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_SlopeHillColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Hill Slope"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Transect Slope
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_SlopeTransectColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Transect Slope"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Start Point
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_StartPointColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Start Point"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Directions
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_DirectionsColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Directions"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot Comment
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_CommentColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot Comment"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV1
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV1Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV2
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV2Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV3
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV3Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV3"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV4
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV4Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV4"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV5
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV5Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV5"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV6
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV6Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV6"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV7
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV7Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV7"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MacroPlot UV8
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_UV8Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "MacroPlot UV8"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'MacroPlot Area
                columnName = "Area"
                ' Area comes from the query rather than the MacroPlot table. It is looked up by
                ' its literal name and placed after the macro plot UV values.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Area"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If



                'SpeciesTable Symbol
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName
                ' The species block starts with the local species symbol, placed after the macro
                ' plot fields and Area.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Species Symbol"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'SpeciesTable Upper Spp 1
                columnName = "USpp1"
                ' The upper, middle and lower species columns, USpp1 to LSpp2, follow the symbol
                ' as a block of six with shortened headers.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Upp Spp 1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Upper Spp 2
                columnName = "USpp2"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Upp Spp 2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Middle Spp 1
                columnName = "MSpp1"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Mid Spp 1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Middle Spp 2
                columnName = "MSpp2"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Mid Spp 2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Lower Spp 1
                columnName = "LSpp1"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Low Spp 1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Lower Spp 2
                columnName = "LSpp2"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Low Spp 2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MasterSpecies ITIS TSN
                columnName = "LSParent_ITIS_TSN"
                ' These LSParent and LSparent names come from the query's master species fields.
                ' The two spellings of the prefix are used as they appear in
                ' FormatLocalSpeciesGrid.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "ITIS TSN"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'MasterSpecies Scientific Name
                columnName = "LSparent_ScientificName"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Scientific Name"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Common Name
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CommonNameColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Common Name"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Genus
                columnName = "LSparent_Genus"
                ' Genus and Family are also query fields with the LSparent prefix, placed after
                ' Common Name.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Genus"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Family
                columnName = "LSparent_Family"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Family"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Preferred Lifeform
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName
                ' The preferred life form GUID is shown here as a plain bound column. No lookup
                ' combo and no name formatting are attached to it in this routine.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Preferred Lifeform"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable MasterSpecies Default Lifeform
                columnName = "LSparent_DefaultLifeFormGUID"
                ' The master species default life form GUID is likewise shown as its stored value.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Default Lifeform"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable LifeCycle
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_LifeCycleColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Lifecycle"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable Nativity
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    ' A found species flag column is removed and rebuilt as a text box column
                    ' bound to the same field. The value is drawn as text, whatever column type
                    ' the grid generated, and the new column keeps the same name so it can still
                    ' be found by it.
                    DataGrid.Columns.Remove(colData)
                    ' Column1 is declared inside each If block, so each block builds its own new
                    ' column.
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Native Species"
                        .Name = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName
                        .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName
                        ' Width is set on the new column, since a fresh column does not carry over
                        ' the removed one's width.
                        .Width = 50
                        .Visible = True
                        ' hasFrozenAfter runs after the old column is removed and before the new
                        ' one is added, so only the remaining columns are checked.
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'SpeciesTable Invasive
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_InvasiveColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                ' Invasive, Cultural, Concern and Retired repeat the Nativity rebuild, each 50
                ' wide, in consecutive slots.
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Invasive Species"
                        .Name = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_InvasiveColumn.ColumnName
                        .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_InvasiveColumn.ColumnName
                        .Width = 50
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'SpeciesTable Cultural
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CulturalColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Species Cultural"
                        .Name = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CulturalColumn.ColumnName
                        .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CulturalColumn.ColumnName
                        .Width = 50
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'SpeciesTable Concern
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_ConcernColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Species Concern"
                        .Name = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_ConcernColumn.ColumnName
                        .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_ConcernColumn.ColumnName
                        .Width = 50
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'SpeciesTable Retired
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_RetiredColumn.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Retired Species"
                        .Name = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_RetiredColumn.ColumnName
                        .DataPropertyName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_RetiredColumn.ColumnName
                        .Width = 50
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'MasterSpecies Preferred Name
                columnName = "LSparent_PreferredName"
                ' The master species preferred name and not-biological fields get the same
                ' text-column rebuild, 60 wide, under literal names from the query.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Species Preferred Name"
                        .Name = "LSparent_PreferredName"
                        .DataPropertyName = "LSparent_PreferredName"
                        .Width = 60
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'MasterSpecies Not Biological
                columnName = "LSparent_NotBiological"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Species Not Biological"
                        .Name = "LSparent_NotBiological"
                        .DataPropertyName = "LSparent_NotBiological"
                        .Width = 60
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'SpeciesTable Comment
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CommentColumn.ColumnName
                ' The species comment and three UV values come after the rebuilt flag columns.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Species Comment"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable UV1
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV1Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Species UV1"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable UV2
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV2Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Species UV2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'SpeciesTable UV3
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV3Column.ColumnName
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Species UV3"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'SpeciesTable Visited
                columnName = "Visited"
                ' Visited is rebuilt as a text column in the same way as the species flags.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    DataGrid.Columns.Remove(colData)
                    Dim Column1 As New DataGridViewTextBoxColumn
                    With Column1
                        .DisplayIndex = displayIdx
                        .HeaderText = "Visited"
                        .Name = "Visited"
                        .DataPropertyName = "Visited"
                        .Width = 50
                        .Visible = True
                        .Frozen = hasFrozenAfter(DataGrid, .DisplayIndex)
                    End With
                    DataGrid.Columns.Add(Column1)
                    displayIdx += 1
                End If

                'Row Count
                columnName = "ROWCOUNT"
                ' ROWCOUNT and the SUM_ totals are aggregate fields from the query. They are
                ' matched by their exact literal names and placed after the species fields in the
                ' order listed.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "RowCount"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Sum MacroplotSize
                columnName = "SUM_MACROPLOTSIZE"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_MacroplotSize"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum MicroPlotSize
                columnName = "SUM_MICROPLOTSIZE"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_MicroPlotSize"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum CalcArea
                columnName = "SUM_CALCAREA"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_CalcArea"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum NumSubSamples
                columnName = "SUM_NUMSUBSAMPLES"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_NumSubSamples"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum Point
                columnName = "SUM_POINT"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_Point"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum Int
                columnName = "SUM_INT"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_Int"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Sum Hits
                columnName = "SUM_HITS"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_Hits"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Sum DBH
                columnName = "SUM_DBH^2"
                ' The caret is part of the column name, and the header shows the same text.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_DBH^2"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Count
                columnName = "SUM_COUNT"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Sum_Count"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Transect
                columnName = "TRANSECT"
                ' The transect, point, int and hits values follow the sums. They are then followed
                ' by family, genus, life form, life cycle, not biological and preferred life form,
                ' all in upper-case query names.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Transect"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Point
                columnName = "POINT"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Point"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Int
                columnName = "INT"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Int"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Hits
                columnName = "HITS"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Hits"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Family
                columnName = "FAMILY"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Family"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Genus
                columnName = "GENUS"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Genus"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'LifeForm
                columnName = "LIFEFORM"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Lifeform"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'LifeCycle
                columnName = "LIFECYCLE"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Lifecycle"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'NotBiological
                columnName = "NOTBIOLOGICAL"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "NotBiological"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If


                'Preferred Lifeform
                columnName = "PREFERRED_LIFEFORM"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .HeaderText = "Preferred_Lifeform"
                        .DisplayIndex = displayIdx
                        .Visible = True
                    End With
                    displayIdx += 1
                End If

                'Species GUID
                columnName = "Spp_GUID"
                ' The species GUID is hidden when present and does not take a display slot, so
                ' displayIdx is not advanced.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    With colData
                        .Visible = False
                    End With
                End If


                'Index
                columnName = "Index"
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                End If

                'MacroplotGUID
                columnName = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName
                ' The macro plot key is hidden the same way. Because it is not placed, it keeps
                ' whatever display position it had.
                colData = DataGrid.Columns(columnName)
                If colData IsNot Nothing Then
                    colData.Visible = False
                End If


            Catch ex As Exception
                ' Columns already placed keep their new headers and slots when a later step fails.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Returns true if there is any column to the right of the columnDisplayIndex passed that is frozen
        ''' </summary>
        ''' <param name="dgv"></param>
        ''' <param name="displayIndex"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function hasFrozenAfter(ByVal dgv As DataGridView, _
                                             ByVal displayIndex As Integer) As Boolean
            ' result stays False. A True answer is returned straight from the loop, and False is
            ' reached only after every column has been checked.
            Dim result As Boolean = False
            ' Columns are scanned in collection order, not display order, and a column at the same
            ' display index does not count. With frozen columns at 0 and 1, asking about 0 returns
            ' True, while asking about 1 or 3 returns False.
            For Each col As DataGridViewColumn In dgv.Columns
                'See if this column's display index is after the new displayIndex
                If col.DisplayIndex > displayIndex Then
                    'See if it's a frozen column
                    If col.Frozen Then
                        'Show need to freeze after this
                        Return True
                    End If
                End If
            Next
            'No column located after the new displayIndex is frozen so no need to freeze
            Return result
        End Function

#End Region

        ''' <summary>
        ''' Searches a control and its descendants depth first and returns the first DataGridView
        ''' found. The control itself is checked before its children, and each child's subtree
        ''' before the next child. Returns Nothing when no grid is found.
        ''' </summary>
        Public Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
            Dim Result As DataGridView = Nothing
            Try
                ' TypeOf on a Nothing input is False. A Nothing control therefore falls through to
                ' the Controls loop, which throws; the exception is caught and logged, and Nothing
                ' is returned.
                If TypeOf (InputControl) Is DataGridView Then
                    Result = CType(InputControl, DataGridView)
                    ' Exit Try leaves the Try block at once, skipping the loop and the reset
                    ' below, so the found grid reaches the Return.
                    Exit Try
                End If
                For Each item As Control In InputControl.Controls
                    ' Each recursive call catches and logs its own errors. A failure deep in one
                    ' branch gives Nothing for that branch, and the search goes on with the next
                    ' sibling.
                    Dim returnvalue As Control = GetDataGridViewInControl(item)
                    If returnvalue IsNot Nothing Then
                        If TypeOf (returnvalue) Is DataGridView Then
                            Result = CType(returnvalue, DataGridView)
                            Exit Try
                        End If
                    End If
                Next
                ' This line is reached only when no control in the tree is a grid. Result is
                ' already Nothing here, so the not-found answer is simply restated.
                Result = Nothing
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' This single Return after the Try serves the found, not-found and failed paths alike.
            Return Result
        End Function

    End Module

End Namespace
