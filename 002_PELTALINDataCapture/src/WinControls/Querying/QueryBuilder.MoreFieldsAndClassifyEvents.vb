' Builds the lists of column names that a query asks for, taken from the checkbox panels on this
' control, and handles the events that enable the calculated-field checkboxes and keep the
' classification grid consistent. Each GetMore function starts with fixed key columns, then adds
' the Tag of each checked checkbox in its panel (or of every checkbox when GetAll is True), with a
' table alias prefix when the select flag is set. GetMoreFields combines the sample event,
' monitoring status, macroplot, calculated and species sections into one list. The classify
' handlers filter the shared ClassifyBindingSource by the chosen field's GUID, seed a first class
' row, and copy each row's upper bound into the following row's lower bound.
#Region "Option Statements"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports Statements"

#End Region
Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region "Member Variables"

    'Classify stuff constants

#End Region

#Region "Enumerated Types"

#End Region

#Region "Constructors & Destructors"

#End Region

#Region "Public Events"

#End Region

#Region "Public Interfaces"

#End Region

#Region "Private Interfaces"

    ''' <summary>
    ''' Result order: sample event date and checked sample event tags, then monitoring status tags
    ''' and name (only when _ProjectUnitRow is set), then macroplot name and GUID and checked
    ''' macroplot tags, then the calculated names, then the species symbol and species tags. With
    ''' forSelect True the names get the aliases se., ms., mp. and ls.; for example, a checked
    ''' sample event box tagged X gives "se.X", and gives plain "X" otherwise.
    ''' </summary>
    Private Function GetMoreFields(ByVal GetAll As Boolean, Optional ByVal forSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim sampleEventPrefix As String = ""
        Dim monitoringStatusPrefix As String = ""
        Dim macroPlotPrefix As String = ""
        Dim speciesPrefix As String = ""
        ' The prefixes stay empty unless forSelect is True, so the same list serves both bare
        ' column names and aliased SELECT terms.
        If forSelect Then
            sampleEventPrefix = "se."
            monitoringStatusPrefix = "ms."
            macroPlotPrefix = "mp."
            speciesPrefix = "ls."
        End If

        Try
            'Create the list of fields we are requesting.

            'Sample Event Columns
            moreFields.Add(sampleEventPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)
            ' The loop variable is typed as CheckBox, so every control in the panel must be a
            ' CheckBox; any other control raises a cast error that the Catch logs. Each box's Tag
            ' holds the column name to request.
            For Each cbx As CheckBox In Me.pnlSampleEventFields.Controls
                ' With GetAll True every box in the panel is added whether it is checked or not.
                If cbx.Checked Or GetAll Then moreFields.Add(sampleEventPrefix & CStr(cbx.Tag))
            Next

            'Monitoring Status Columns
            If Me._ProjectUnitRow IsNot Nothing Then
                ' Here the checkbox tags come before the status name column, while
                ' GetMoreSampleEventMonitoringStatusFields adds the name first, so the two lists
                ' differ in order.
                For Each cbx As CheckBox In Me.pnlMonitoringStatusFields.Controls
                    If cbx.Checked Or GetAll Then moreFields.Add(monitoringStatusPrefix & CStr(cbx.Tag))
                Next
                'Dated. This column is lookup stuff
                moreFields.Add(monitoringStatusPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName)
            End If

            'Macro Plot Columns
            moreFields.Add(macroPlotPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName)
            ' The macroplot name and GUID are always requested, even when no macroplot box is
            ' checked.
            moreFields.Add(macroPlotPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlMacroplotFields.Controls
                If cbx.Checked Or GetAll Then moreFields.Add(macroPlotPrefix & CStr(cbx.Tag))
            Next

            'CalcArea columns
            If Me.cbxCalcArea.Checked Then
                ' CalcArea is requested only when its checkbox is ticked and both the length and
                ' width combos have a selected value. It never gets an alias prefix, even when
                ' forSelect is True.
                If cboCalcAreaLength.SelectedValue Is Nothing = False And cboCalcAreaWidth.SelectedValue Is Nothing = False Then
                    moreFields.Add("CalcArea")
                End If
            End If

            'CalcSubsamp for per subsample fields
            If Me.cbxCalcSubSamp.Checked Then
                ' NumSubsamples depends only on the number-of-transects combo, not on the quadrat
                ' combo that also drives the subsample checkbox events.
                If Me.cboCalcAreaNumTran.SelectedValue Is Nothing = False Then
                    moreFields.Add("NumSubsamples")
                End If
            End If

            'CalcDBH Squared
            If Me.cbxCalcDBH2.Checked Then
                ' The checkbox can stay ticked after CalcDBH2_SelectedIndexChanged disables it, so
                ' the selected value is checked again here before DBH^2 is requested.
                If Me.cboCalcDBH2Field.SelectedValue Is Nothing = False Then
                    moreFields.Add("DBH^2")
                End If
            End If

            'Species Attributes
            If Me._SpeciesAttributeDataColumnName IsNot Nothing Then '_SpeciesAttributeDataColumnName = MethodSpeciesAttributeGUID (html_SpeciesAttributeGUID will not work)

                ' The test is case-insensitive because of ToUpper. For example, a protocol text of
                ' "Plot Description A" leaves out the species symbol, while any other protocol
                ' includes it.
                If Not Me.cboProtocol.Text.ToUpper.Contains("PLOT DESCRIPTION") Then
                    moreFields.Add(speciesPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
                End If

                'Local Species columns
                For Each cbx As CheckBox In Me.pnlSpeciesFields.Controls
                    If cbx.Checked Or GetAll Then
                        ' Tags that start with "LocalSpecies" become prefixed plain columns, and
                        ' so does every tag when forSelect is False. In select mode all other tags
                        ' go through the chain below, and a tag that matches none of its names is
                        ' dropped without notice.
                        If CStr(cbx.Tag).StartsWith("LocalSpecies") Or forSelect = False Then
                            moreFields.Add(speciesPrefix & CStr(cbx.Tag))
                        Else
                            ' Each LSparent tag maps to an expression over MasterSpecies and/or
                            ' AuxSpecies, aliased back to the tag with AS, so the result column
                            ' keeps the checkbox's name. The Equals calls are case-sensitive, so
                            ' "LSParent_ITIS_TSN" only matches with that exact capital P.
                            If CStr(cbx.Tag).Equals("LSparent_SymbolKey") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_SymbolKey AS LSparent_SymbolKey")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Synonym_SymbolKey") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_Synonym_SymbolKey AS LSparent_Synonym_SymbolKey")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Symbol") Then
                                ' ISNULL takes the MasterSpecies value and falls back to
                                ' AuxSpecies when it is null. Tags without ISNULL read only one of
                                ' the two tables.
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol) AS LSparent_Symbol")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_DefaultLifeFormGUID") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID) AS LSparent_DefaultLifeFormGUID")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_ScientificName") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_ScientificName, AuxSpecies.AuxSpecies_ScientificName) AS LSparent_ScientificName")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_CommonName") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_CommonName AS LSparent_CommonName")
                            ElseIf CStr(cbx.Tag).Equals("LSParent_ITIS_TSN") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN) AS LSParent_ITIS_TSN")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Genus") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus) AS LSparent_Genus")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_NotBiological") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological) AS LSparent_NotBiological")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Family") Then
                                moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family) AS LSparent_Family")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm1GUID") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_LifeForm1GUID AS LSparent_LifeForm1GUID")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm2GUID") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_LifeForm2GUID AS LSparent_LifeForm2GUID")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm3GUID") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_LifeForm3GUID AS LSparent_LifeForm3GUID")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Nativity") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_Nativity AS LSparent_Nativity")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_Lifecycle") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_Lifecycle AS LSparent_Lifecycle")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_PreferredName") Then
                                moreFields.Add("MasterSpecies.MasterSpecies_PreferredName AS LSparent_PreferredName")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_IsUnlisted") Then
                                ' The unlisted and unknown flags exist only on AuxSpecies, so rows
                                ' without an AuxSpecies match get null here.
                                moreFields.Add("AuxSpecies.AuxSpecies_IsUnlisted AS LSparent_IsUnlisted")
                            ElseIf CStr(cbx.Tag).Equals("LSparent_IsUnknown") Then
                                moreFields.Add("AuxSpecies.AuxSpecies_IsUnknown AS LSparent_IsUnknown")
                            End If
                        End If
                    End If
                Next
            End If

            Return moreFields
        Catch ex As Exception
            ' After the error is logged no Return runs, so the caller receives Nothing instead of
            ' a partial list.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Sample event date and checked tags come first, then, only when _ProjectUnitRow is set, the
    ''' status name followed by the checked status tags. On error it logs and returns Nothing.
    ''' </summary>
    Private Function GetMoreSampleEventMonitoringStatusFields(ByVal GetAll As Boolean, Optional ByVal ForSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim monitoringStatusPrefix As String = ""
        Dim sampleEventPrefix As String = ""
        If ForSelect Then
            monitoringStatusPrefix = "ms."
            sampleEventPrefix = "se."
        End If

        Try
            'Create the list of fields we are requesting.

            'Sample Event Columns
            moreFields.Add(sampleEventPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlSampleEventFields.Controls
                If cbx.Checked Or GetAll Then
                    moreFields.Add(sampleEventPrefix & CStr(cbx.Tag))
                End If
            Next

            'Monitoring Status Columns
            If Me._ProjectUnitRow IsNot Nothing Then
                moreFields.Add(monitoringStatusPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName)
                For Each cbx As CheckBox In Me.pnlMonitoringStatusFields.Controls
                    If cbx.Checked Or GetAll Then
                        moreFields.Add(monitoringStatusPrefix & CStr(cbx.Tag))
                    End If
                Next
            End If

            Return moreFields
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Macroplot name and GUID are always first, then the checked macroplot tags, prefixed with
    ''' "mp." in select mode.
    ''' </summary>
    Private Function GetMoreMacroplotFields(ByVal GetAll As Boolean, Optional ByVal ForSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim macroPlotPrefix As String = ""
        If ForSelect Then
            macroPlotPrefix = "mp."
        End If

        Try
            'Create the list of fields we are requesting.

            'Macro Plot Columns
            moreFields.Add(macroPlotPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName)
            moreFields.Add(macroPlotPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlMacroplotFields.Controls
                If cbx.Checked Or GetAll Then
                    moreFields.Add(macroPlotPrefix & CStr(cbx.Tag))
                End If
            Next

            Return moreFields
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The sample event date is always first, then each checked sample event tag, prefixed with
    ''' "se." in select mode.
    ''' </summary>
    Private Function GetMoreSampleEventFields(ByVal GetAll As Boolean, Optional ByVal ForSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim sampleEventPrefix As String = ""
        If ForSelect Then
            sampleEventPrefix = "se."
        End If

        Try
            'Create the list of fields we are requesting.

            'Sample Event Columns
            moreFields.Add(sampleEventPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlSampleEventFields.Controls
                If cbx.Checked Or GetAll Then
                    moreFields.Add(sampleEventPrefix & CStr(cbx.Tag))
                End If
            Next

            Return moreFields
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the combined functions, this one does not check _ProjectUnitRow and always adds the
    ''' status name column before the checked status tags.
    ''' </summary>
    Private Function GetMoreMonitoringStatusFields(ByVal GetAll As Boolean, Optional ByVal ForSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim monitoringStatusPrefix As String = ""
        If ForSelect Then
            monitoringStatusPrefix = "ms."
        End If

        Try
            'Create the list of fields we are requesting.

            'Monitoring Status Columns
            moreFields.Add(monitoringStatusPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlMonitoringStatusFields.Controls
                If cbx.Checked Or GetAll Then
                    moreFields.Add(monitoringStatusPrefix & CStr(cbx.Tag))
                End If
            Next

            Return moreFields
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Always includes the species symbol, with no protocol test as in GetMoreFields. The tag
    ''' handling matches the species section of GetMoreFields.
    ''' </summary>
    Private Function GetMoreSpeciesFields(ByVal GetAll As Boolean, Optional ByVal ForSelect As Boolean = False) As List(Of String)
        Dim moreFields As New List(Of String)

        Dim speciesPrefix As String = ""
        If ForSelect Then
            speciesPrefix = "ls."
        End If

        Try
            'Create the list of fields we are requesting.

            'Species Columns
            moreFields.Add(speciesPrefix & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
            For Each cbx As CheckBox In Me.pnlSpeciesFields.Controls
                If cbx.Checked Or GetAll Then
                    ' In non-select mode the LSparent tags are added unchanged, with no prefix and
                    ' no expression.
                    If CStr(cbx.Tag).StartsWith("LocalSpecies") Or Not ForSelect Then
                        moreFields.Add(speciesPrefix & CStr(cbx.Tag))
                    Else
                        If CStr(cbx.Tag).Equals("LSparent_SymbolKey") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_SymbolKey AS LSparent_SymbolKey")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Synonym_SymbolKey") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_Synonym_SymbolKey AS LSparent_Synonym_SymbolKey")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Symbol") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol) AS LSparent_Symbol")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_DefaultLifeFormGUID") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID) AS LSparent_DefaultLifeFormGUID")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_ScientificName") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_ScientificName, AuxSpecies.AuxSpecies_ScientificName) AS LSparent_ScientificName")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_CommonName") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_CommonName AS LSparent_CommonName")
                        ElseIf CStr(cbx.Tag).Equals("LSParent_ITIS_TSN") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN) AS LSParent_ITIS_TSN")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Genus") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus) AS LSparent_Genus")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_NotBiological") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological) AS LSparent_NotBiological")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Family") Then
                            moreFields.Add("ISNULL(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family) AS LSparent_Family")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm1GUID") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_LifeForm1GUID AS LSparent_LifeForm1GUID")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm2GUID") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_LifeForm2GUID AS LSparent_LifeForm2GUID")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_LifeForm3GUID") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_LifeForm3GUID AS LSparent_LifeForm3GUID")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Nativity") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_Nativity AS LSparent_Nativity")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_Lifecycle") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_Lifecycle AS LSparent_Lifecycle")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_PreferredName") Then
                            moreFields.Add("MasterSpecies.MasterSpecies_PreferredName AS LSparent_PreferredName")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_IsUnlisted") Then
                            moreFields.Add("AuxSpecies.AuxSpecies_IsUnlisted AS LSparent_IsUnlisted")
                        ElseIf CStr(cbx.Tag).Equals("LSparent_IsUnknown") Then
                            moreFields.Add("AuxSpecies.AuxSpecies_IsUnknown AS LSparent_IsUnknown")
                        End If
                    End If
                End If
            Next

            Return moreFields
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Private Sub CheckBoxHandler(sender As Object, e As System.EventArgs)
        Try

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub CalcDBH2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCalcDBH2Field.SelectedIndexChanged
        Try


            ' The DBH-squared checkbox is enabled only while a field is shown in the combo.
            ' Disabling it does not clear its Checked state.
            If Me.cboCalcDBH2Field.Text <> "" Then
                Me.cbxCalcDBH2.Enabled = True
            Else
                Me.cbxCalcDBH2.Enabled = False
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cbxCalcDBH2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxCalcDBH2.CheckedChanged
        Try
            If _IsLoaded Then
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Four combos trigger this handler, but only the length and width texts decide it. Both must
    ''' be non-empty before the area checkbox can be used.
    ''' </summary>
    Private Sub CalcArea_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCalcAreaLength.SelectedIndexChanged, cboCalcAreaNumQuadTran.SelectedIndexChanged, cboCalcAreaWidth.SelectedIndexChanged, cboCalcAreaNumTran.SelectedIndexChanged
        Try
            If Me.cboCalcAreaLength.Text <> "" And Me.cboCalcAreaWidth.Text <> "" Then
                Me.cbxCalcArea.Enabled = True
            Else
                Me.cbxCalcArea.Enabled = False
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cbxCalcArea_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxCalcArea.CheckedChanged, cbxCalcSubSamp.CheckedChanged
        Try
            If _IsLoaded Then
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Both transect combos trigger this handler, but enabling depends only on cboCalcAreaNumTran
    ''' having text.
    ''' </summary>
    Private Sub CalcSubSamp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCalcAreaNumQuadTran.SelectedIndexChanged, cboCalcAreaNumTran.SelectedIndexChanged
        Try

            ' Per-subsample output needs the number of transects. This combo is also handled by
            ' CalcArea_SelectedIndexChanged, which recomputes the area box.
            If Me.cboCalcAreaNumTran.Text <> "" Then
                Me.cbxCalcSubSamp.Enabled = True
            Else
                Me.cbxCalcSubSamp.Enabled = False
            End If

            If _IsLoaded Then
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Before refiltering, the loop removes every row in which any cell holds an empty string;
    ''' cells holding Nothing do not count as blank. It walks backwards so that removing a row does
    ''' not shift rows it has not yet visited.
    ''' </summary>
    Private Sub cboClassifyField_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboClassifyField.SelectedIndexChanged
        'Clean up blank rows 
        For rowIndex As Integer = dtgClasses.Rows.Count - 1 To 0 Step -1
            Dim row As DataGridViewRow = dtgClasses.Rows(rowIndex)
            Dim isblank As Boolean = False
            For Each cell As DataGridViewCell In row.Cells
                If cell.Value IsNot Nothing Then
                    If cell.Value.ToString = "" Then
                        isblank = True
                    End If
                End If
            Next
            If isblank Then
                ' An exception from Remove is ignored, so one row that cannot be removed does not
                ' stop the rest of the cleanup.
                Try
                    dtgClasses.Rows.Remove(row)
                Catch ex As Exception

                End Try
            End If
        Next

        Try
            Dim AttributeGUIDs As New List(Of Guid)
            'New DataColumn with no data.
            If dtgClasses.CurrentRow Is Nothing = False Then
                ' If the cursor is on the new-row placeholder, it is moved to the high cutoff cell
                ' of row 0 before the filter changes. This expects at least one real row to exist.
                If dtgClasses.CurrentRow.IsNewRow Then
                    dtgClasses.CurrentCell = dtgClasses.Item(_ClassifyHighCutoffColumnName, 0)
                End If
            End If
            If cboClassifyField.SelectedValue Is Nothing Then
                ' "0 = 1" is false for every row, so the grid shows no classes while no field is
                ' selected.
                ClassifyBindingSource.Filter = "0 = 1"
            Else
                AttributeGUIDs.Add(CType(cboClassifyField.SelectedValue, System.Guid))
                ' Only the class rows whose classify GUID column equals the selected field's GUID
                ' stay visible.
                ClassifyBindingSource.Filter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids(_ClassifyGUIDcolumnName, AttributeGUIDs, False)

                ' A grid holding a single row is treated as having no classes for this field, and
                ' one first class is seeded. Its values follow the table's column order: the field
                ' GUID, "0", then ">" against "MIN", then "<=" against "0", with the label
                ' "Missing".
                If dtgClasses.RowCount = 1 Then
                    Me._ClassifyDataTable.Rows.Add(New Object() {Me.cboClassifyField.SelectedValue.ToString(), "0", ">", "MIN", "<=", "0", "Missing"})
                End If
                ' Sorting on the order column keeps the classes in sequence, so each row's upper
                ' bound is followed by the next class's lower bound, which dtgClasses_CellEndEdit
                ' depends on.
                dtgClasses.Sort(Me.dtgClasses.Columns(_ClassifyOrderColumnName), System.ComponentModel.ListSortDirection.Ascending)
                Me.dtgClasses.Refresh()
                If dtgClasses.RowCount > 1 Then
                    ' After the sort the cursor goes to the high cutoff of the second row, the
                    ' first class after the seeded one. This only happens when that row exists.
                    dtgClasses.CurrentCell = dtgClasses.Item(_ClassifyHighCutoffColumnName, 1)
                End If
            End If

            ' Focus moves to the grid so the user can type the next cutoff straight away.
            dtgClasses.[Select]()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnClassifyClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClassifyClear.Click
        Try
            ' The button passes False to ClearClasses.
            ClearClasses(False)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps adjacent class bounds linked. Column 4 is a row's upper comparison and column 5 its
    ''' upper cutoff; they feed the next row's lower comparison (column 2) and lower cutoff (column
    ''' 3). The guard needs RowCount above e.RowIndex + 2: with 5 rows, edits in rows 0 to 2 update
    ''' the following row, and edits in rows 3 and 4 change nothing.
    ''' </summary>
    Private Sub dtgClasses_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgClasses.CellEndEdit
        Try
            If Me.dtgClasses.RowCount > e.RowIndex + 2 Then
                If e.ColumnIndex = 4 Then
                    ' Boundaries neither overlap nor leave gaps. "<= 10" makes the next row start
                    ' "> 10", and any other operator, such as "< 10", makes it start ">= 10". An
                    ' empty operator cell makes ToString throw, and the exception goes to
                    ' LogWarning.
                    If Me.dtgClasses.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString = "<=" Then
                        Me.dtgClasses.Rows(e.RowIndex + 1).Cells(2).Value = ">"
                    Else
                        Me.dtgClasses.Rows(e.RowIndex + 1).Cells(2).Value = ">="
                    End If
                End If
                If e.ColumnIndex = 5 Then
                    ' The next row's lower cutoff takes the edited upper cutoff value as it is, so
                    ' changing 10 to 15 here moves the next class's start to 15.
                    Me.dtgClasses.Rows(e.RowIndex + 1).Cells(3).Value = Me.dtgClasses.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                End If

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogWarning(ex)
        End Try
    End Sub
    
#End Region

End Class
End Namespace
