' Validates an imported DataTable before passing it to ImportDataMatrix, fills the stratification
' list from the checked macroplot boxes, rebuilds the panel of MacroplotAssignmentTool controls,
' saves monitoring-status assignments and starts size-class report output. ImportData runs four
' checks in a fixed order, and the first one that fails shows its own message box and stops the
' import. The three Stratify methods share lstStatification and build every row through
' GetMacroplotListItem. Save_Changes runs in this order: role check, EndEdit, error checks,
' HasChanges, update, SetNewSavePoint. Most methods catch and log their own exceptions, so a
' failure returns the type's default value (False, Nothing or 0).
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder

    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Appends a fixed set of "code - name" strings to _CompartmentForests without clearing it
    ''' first, so a second call adds every entry again.
    ''' </summary>
    Private Sub LoadCompartmentForestArray()
        Try
            _CompartmentForests.Add("10406 - Idaho Panhandle NF, Cabinet-Sandpoint")
            _CompartmentForests.Add("10407 - Idaho Panhandle NF, Bonners Ferry")
            _CompartmentForests.Add("11001 - Flathead NF, Swan Lake Island")
            _CompartmentForests.Add("11008 - Flathead NF, Tally Lake")
            _CompartmentForests.Add("11401 - Kootenai NF, Rexford")
            _CompartmentForests.Add("11402 - Kootenai NF, Yaak District")
            _CompartmentForests.Add("11403 - Kootenai NF, Fortine District")
            _CompartmentForests.Add("11404 - Kootenai NF, Troy District")
            _CompartmentForests.Add("11405 - Kootenai NF, Libby District")
            _CompartmentForests.Add("11406 - Kootenai NF, Fisher River")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Treats two DBNulls as equal, and DBNull as equal to an empty string. Otherwise it falls back
    ''' to Object.Equals. If a is Nothing, GetType throws, and the logged exception makes the
    ''' function return False, the Boolean default.
    ''' </summary>
    Private Function CompareColumnValues(ByVal a As Object, ByVal b As Object) As Boolean
        Try
            If IsDBNull(a) And IsDBNull(b) Then
                Return True
            End If

            If b.GetType.ToString = "System.String" Then
                If IsDBNull(a) And CStr(b) = "" Then
                    Return True
                End If
            End If

            ' Mirrors the check above with the roles swapped, so DBNull against "" gives True
            ' whichever argument holds the DBNull.
            If a.GetType.ToString = "System.String" Then
                If IsDBNull(b) And CStr(a) = "" Then
                    Return True
                End If
            End If

            ' Equals on boxed values also compares types, so Integer 5 against Double 5.0, or
            ' Integer 1 against String "1", returns False.
            Return a.Equals(b)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Data, MonStatOrd, MonStat, Macro and Strata are used as column names in the checks. Only
    ''' when all four checks pass does the table reach ImportDataMatrix, whose FormatData receives
    ''' the form's strata report fields.
    ''' </summary>
    Private Sub ImportData(ByVal ImportData As DataTable, ByVal Strata As String, ByVal MonStatOrd As String, ByVal MonStat As String, ByVal Macro As String, ByVal Data As String, ByVal ProjUnit As String, ByVal SampMeth As String, ByVal MethAttr As String, ByVal Units As String, ByVal Species As String)
        Try
            ' The numeric checks run before MissingValues, so a blank Monitoring Status Order cell
            ' is reported as non-numeric rather than as missing.
            If NonNumericData(ImportData, Data) Then
                Exit Sub
            End If
            If NonNumericMonStatusOrd(ImportData, MonStatOrd) Then
                Exit Sub
            End If
            If MissingValues(ImportData, Strata, MonStatOrd, MonStat, Macro) Then
                Exit Sub
            End If
            If DuplicateMacroplotNames(ImportData, Strata, MonStatOrd, MonStat, Macro) Then
                Exit Sub
            End If

            Dim DataFormat As DataCapture.StatisticsReports.DataFormat.ImportDataMatrix = New DataCapture.StatisticsReports.DataFormat.ImportDataMatrix(ImportData, Strata, MonStatOrd, MonStat, Macro, Data, ProjUnit, SampMeth, MethAttr, Units, Species)
            DataFormat.FormatData(_StrataReportData, _StrataMaxPlots, _StrataPlots, _MethodHeaders, _StrataHeaders, _StrataMonStatusHeaders, _StrataPlotHeaders, _StrataMissingData)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            ' Finally also runs on the Exit Sub paths above, so the cursor is restored whichever
            ' check stops the import.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Parses the Attribute column of each row with Double.Parse under the current culture. The
    ''' first bad value stops the loop, and that includes a DBNull, whose ToString is "". An unknown
    ''' column name raises an ArgumentException instead, which is logged and also returns True, so
    ''' the import stops either way.
    ''' </summary>
    Private Function NonNumericData(ByVal ImportTable As DataTable, ByVal Attribute As String) As Boolean
        Try
            For Each row As DataRow In ImportTable.Rows()
                Double.Parse(row(Attribute).ToString)
            Next
            Return False
        Catch Ex As FormatException
            MsgBox("Non-Numeric Values in Data Column.     ", MsgBoxStyle.Exclamation, "Import Data")
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return True
        End Try
    End Function

    Private Function NonNumericMonStatusOrd(ByVal ImportTable As DataTable, ByVal Attribute As String) As Boolean
        Try
            For Each row As DataRow In ImportTable.Rows()
                ' Double.Parse accepts fractions, so a value with a fractional part such as 2.5
                ' is rejected separately, as the message asks for an integer.
                Dim OrdValue As Double = Double.Parse(row(Attribute).ToString)
                ' 3.0 passes because Floor(3.0) = 3.0, and -1 also passes, since only whole-number
                ' values are tested, not sign or range.
                If OrdValue <> Math.Floor(OrdValue) Then Throw New FormatException()
            Next
            Return False
        Catch Ex As FormatException
            MsgBox("Non-Numeric Values in Monitoring Status Order Column.     " & vbNewLine & "Monitoring Status Order must be an Integer.    ", MsgBoxStyle.Exclamation, "Import Data")
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Collects one line per empty cell instead of stopping at the first one. A table with three
    ''' blank Macroplot cells therefore shows that line three times in a single message box.
    ''' </summary>
    Private Function MissingValues(ByVal ImportTable As DataTable, ByVal Strata As String, ByVal MonStatOrd As String, ByVal MonStat As String, ByVal Macroplot As String) As Boolean
        Try
            Dim ErrorMsg As New Text.StringBuilder
            For Each row As DataRow In ImportTable.Rows()
                ' In VB a String compared with Nothing is compared as "", so both an empty value
                ' and a DBNull (whose ToString is "") count as missing.
                If row(MonStatOrd).ToString = Nothing Then
                    ErrorMsg.Append("Missing Data in Monitoring Status Order column.     " & Environment.NewLine)
                End If
                If row(MonStat).ToString = Nothing Then
                    ErrorMsg.Append("Missing Data in Monitoring Status column.     " & Environment.NewLine)
                End If
                If row(Macroplot).ToString = Nothing Then
                    ErrorMsg.Append("Missing Data in Macroplot column.     " & Environment.NewLine)
                End If
            Next
            If ErrorMsg.ToString = Nothing Then
                Return False
            Else
                MsgBox(ErrorMsg.ToString, MsgBoxStyle.Exclamation, "Import Data")
                Return True
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Rejects a table in which a macroplot name appears twice under one monitoring status, or
    ''' under one stratum and status when a strata column is given. The value "NoStrata" for Strata
    ''' means there is no strata column. Monitoring Status Order is only a sort key and not part of
    ''' the identity.
    ''' </summary>
    Private Function DuplicateMacroplotNames(ByVal ImportTable As DataTable, ByVal Strata As String, ByVal MonStatOrd As String, ByVal MonStat As String, ByVal Macroplot As String) As Boolean
        Try
            Dim MaxtList As New List(Of String)
            Dim MaxplotID As New List(Of String)
            Dim iView As New DataView
            Dim iTable As New DataTable

            iView.Table = ImportTable

            ' The sorted copy only sets the order in which rows are scanned, because the Contains
            ' test finds a repeat in any order.
            If Strata = "NoStrata" Then
                iView.Sort = MonStatOrd & "," & MonStat & "," & Macroplot
            Else
                iView.Sort = Strata & "," & MonStatOrd & "," & MonStat & "," & Macroplot
            End If
            iTable = iView.ToTable
            If Strata = "NoStrata" Then
                For Each row As DataRow In iTable.Rows()
                    ' The key parts are joined with vbNullChar so values cannot run together:
                    ' status "A" with macroplot "BC" and status "AB" with macroplot "C" give
                    ' different keys. List.Contains scans linearly, so the check grows with the
                    ' square of the row count.
                    If MaxplotID.Contains(row(MonStat).ToString & vbNullChar & row(Macroplot).ToString) Then
                        MsgBox("Duplicate Macroplots within a Monitoring Status.     ", MsgBoxStyle.Exclamation, "Import Data")
                        Return True
                    End If
                    MaxplotID.Add(row(MonStat).ToString & vbNullChar & row(Macroplot).ToString)
                Next
            Else
                For Each row As DataRow In iTable.Rows()
                    If MaxplotID.Contains(row(Strata).ToString & vbNullChar & row(MonStat).ToString & vbNullChar & row(Macroplot).ToString) Then
                        MsgBox("Duplicate Macroplots within a Strata and Monitoring Status.     ", MsgBoxStyle.Exclamation, "Import Data")
                        Return True
                    End If
                    MaxplotID.Add(row(Strata).ToString & vbNullChar & row(MonStat).ToString & vbNullChar & row(Macroplot).ToString)
                Next
            End If
            Return False
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Always Nothing, so this builder offers no single edit row through the base contract.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow As System.Data.DataRow
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Nothing converted to Boolean is False, so this always reports that nothing was deleted.
    ''' </summary>
    Overrides Function Delete_Records() As Boolean
        Return Nothing
    End Function

    ''' <summary>
    ''' The body is empty. Save_Changes and HasChanges both call it first, so any commit of pending
    ''' edits placed here runs before either of them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Save the changes to the data source
    ''' </summary>
    Overrides Function Save_Changes() As Boolean
        ' Returns True without saving when there are no changes. An exception is logged by
        ' LogExceptionInHandler and yields False.
        Try
            ' Any access level of 3 or higher is refused before anything else runs, so EndEdit and
            ' the error checks are skipped for those users.
            If CInt(My.Application.gbl_UserAccessLevel) >= 3 Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            EndEdit()

            'Check the dataset for errors.  We don't want to save if erroroneous data is on the form
            If My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Monitoring Status assignment has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ' Besides the dataset table, each MacroplotAssignmentTool in the panel is asked
                ' for its own HasErrors, and the first one that reports errors stops the save.
                ' Other control types are skipped.
                For Each ctrl As Control In pnlMonitoringStatusAssignmentBase.Controls
                    If TypeOf ctrl Is MacroplotAssignmentTool Then
                        If DirectCast(ctrl, MacroplotAssignmentTool).HasErrors Then
                            MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Monitoring Status assignment has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        End If
                    End If
                Next
            End If

            'Save the assignments
            If Me.HasChanges Then
                ' SetNewSavePoint runs only after a successful update. A failed update shows the
                ' same message as a validation error.
                If My.Application.CurrentPELTALINDataInstance.UpdateMM_MonitoringStatus_SampleEvent(My.Application.gbl_AuditingEnabled, Nothing) Then
                    SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Monitoring Status assignment has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Unbound state here means only the assignment panel, which is rebuilt from _MacroplotGuids.
    ''' </summary>
    Protected Overrides Sub UpdateUnboundControls()
        Try
            FilterPlotsInListView()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' EndEdit runs before the base comparison so pending edits are counted. A logged exception
    ''' returns False.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            Return MyBase.HasChanges()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Private Sub FilterPlotsInListView()
        Try
            ' The controls are copied to an array before Clear so they can still be disposed once
            ' the panel no longer holds them. Disposing a control also removes it from its parent,
            ' which would change a live collection during the loop.
            Dim oldControls(pnlMonitoringStatusAssignmentBase.Controls.Count - 1) As Control
            pnlMonitoringStatusAssignmentBase.Controls.CopyTo(oldControls, 0)
            pnlMonitoringStatusAssignmentBase.Controls.Clear()
            For Each oldCtrl As Control In oldControls
                oldCtrl.Dispose()
            Next

            Dim ToolDictionary As New SortedList(Of String, MacroplotAssignmentTool)
            Dim macro As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
            Dim macroplotControl As MacroplotAssignmentTool
            Dim count As Integer = 0

            ' count rises before the lookup, so GUIDs with no MacroPlot row still count toward the
            ' limit. At most 500 GUIDs are examined per rebuild.
            For Each macroGuid As Guid In _MacroplotGuids
                count += 1

                macro = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(macroGuid)
                If macro IsNot Nothing Then
                    macroplotControl = New MacroplotAssignmentTool(macro, _ProjectUnitRow)
                    With macroplotControl
                        .Dock = DockStyle.Top
                        .Padding = New Padding(0, 0, 50, 0)
                    End With
                    ' The key is the name followed by the GUID text, so tools sort by name and two
                    ' plots with the same name still get distinct keys. SortedList.Add throws on a
                    ' repeated key, which happens only if the same GUID appears twice.
                    ToolDictionary.Add(macro.MacroPlot_Name & macro.MacroPlot_GUID.ToString, macroplotControl)
                End If

                If count = 500 Then
                    Exit For
                End If
            Next

            ' WinForms docks controls from the back of the z-order first. Bringing each newly
            ' added Dock.Top tool to the front makes it dock last, below the earlier ones, so the
            ' panel lists the tools top to bottom in key order.
            For Each key As String In ToolDictionary.Keys
                pnlMonitoringStatusAssignmentBase.Controls.Add(ToolDictionary(key))
                With ToolDictionary(key)
                    .BringToFront()
                End With
            Next
            pnlMonitoringStatusAssignmentBase.AutoScroll = True

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the checked macroplots without groups or sorting, in the order the boxes sit in the
    ''' panel. Each control in pnlMacroplotSelector must be a CheckBox whose Tag holds a Guid,
    ''' because any other control fails the loop's cast and the logged exception ends the fill.
    ''' </summary>
    Private Sub StratifyOnNone()
        Try
            Me.lstStatification.Items.Clear()
            Me.lstStatification.Groups.Clear()

            Dim MacroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow

            For Each cbox As CheckBox In pnlMacroplotSelector.Controls
                If cbox.Checked Then
                    MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(CType(cbox.Tag, Guid))
                    If MacroPlotRow IsNot Nothing Then
                        ' Inserting at Items.Count appends the item to the end of the list.
                        Me.lstStatification.Items.Insert(Me.lstStatification.Items.Count, GetMacroplotListItem(MacroPlotRow))
                    End If
                End If
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The single group is created only when the first checked plot is found, so no empty group
    ''' header appears when nothing is checked.
    ''' </summary>
    Private Sub StratifyOnAll()
        Try
            Me.lstStatification.Items.Clear()
            Me.lstStatification.Groups.Clear()

            Dim MacroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow

            For Each cbox As CheckBox In pnlMacroplotSelector.Controls
                If cbox.Checked Then
                    MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(CType(cbox.Tag, Guid))
                    If MacroPlotRow IsNot Nothing Then
                        If Me.lstStatification.Groups("All Selected Macroplots") Is Nothing Then
                            Me.lstStatification.Groups.Add("All Selected Macroplots", "All Selected Macroplots")
                        End If
                        Me.lstStatification.Items.Add(GetMacroplotListItem(MacroPlotRow, Me.lstStatification.Groups("All Selected Macroplots")))
                    End If
                End If
            Next

            ' Sort runs once, after all items are added, using the list view's own sorting
            ' settings.
            Me.lstStatification.Sort()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Groups the checked macroplots by the value in the given column, and that value serves as
    ''' both group key and header. Null or empty values go to "No Strata Label". For example, codes
    ''' "A", "A" and "" give group "A" with two items and "No Strata Label" with one.
    ''' </summary>
    Private Sub StratifyOnOrgCode(ByVal OrgCodeColumnName As String)
        Try
            Me.lstStatification.Items.Clear()
            Me.lstStatification.Groups.Clear()

            Dim MacroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
            Dim StrataName As String

            For Each cbox As CheckBox In pnlMacroplotSelector.Controls
                If cbox.Checked Then
                    MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(CType(cbox.Tag, Guid))
                    If MacroPlotRow IsNot Nothing Then
                        ' Or evaluates both sides, which works here because a DBNull's ToString
                        ' returns "" rather than failing.
                        If IsDBNull(MacroPlotRow(OrgCodeColumnName)) Or MacroPlotRow(OrgCodeColumnName).ToString = "" Then
                            If Me.lstStatification.Groups("No Strata Label") Is Nothing Then
                                Me.lstStatification.Groups.Add("No Strata Label", "No Strata Label")
                            End If
                            Me.lstStatification.Items.Add(GetMacroplotListItem(MacroPlotRow, Me.lstStatification.Groups("No Strata Label")))
                        Else
                            StrataName = CType(MacroPlotRow(OrgCodeColumnName), String)
                            If Me.lstStatification.Groups(StrataName) Is Nothing Then
                                Me.lstStatification.Groups.Add(StrataName, StrataName)
                            End If
                            Me.lstStatification.Items.Add(GetMacroplotListItem(MacroPlotRow, Me.lstStatification.Groups(StrataName)))
                        End If
                    End If
                End If
            Next

            Me.lstStatification.Sort()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a row with three columns: name, purpose and comment. A null purpose or comment
    ''' becomes "", so every row keeps three columns. Tag keeps the MacroPlotRow so the row can be
    ''' read back from the item. A logged exception returns Nothing.
    ''' </summary>
    Private Function GetMacroplotListItem(ByVal MacroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow, Optional ByVal StrataGroup As ListViewGroup = Nothing) As ListViewItem
        Try
            Dim LI As New ListViewItem(MacroPlotRow.MacroPlot_Name)

            If MacroPlotRow.IsMacroPlot_PurposeNull Then
                LI.SubItems.Add("")
            Else
                LI.SubItems.Add(MacroPlotRow.MacroPlot_Purpose)
            End If
            If MacroPlotRow.IsMacroPlot_CommentNull Then
                LI.SubItems.Add("")
            Else
                LI.SubItems.Add(MacroPlotRow.MacroPlot_Comment)
            End If
            LI.Tag = MacroPlotRow

            If StrataGroup IsNot Nothing Then
                LI.Group = StrataGroup
            End If

            Return LI
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Returns 1 once a size-class report or CSV export has been started, and 0 when a precondition
    ''' fails or Report_Creator returns 0.
    ''' </summary>
    Private Function Report_Mngr(ByVal CSVOnly As Boolean) As Integer

        ' Focus returns False when SizeClassReport cannot take focus, and then nothing is done.
        If Me.SizeClassReport.Focus = False Then Return 0

        ' New MTC, Sap and Seed objects are created on every call, before the checks, so even a
        ' rejected run replaces the previous ones.
        Me.MTC = New MTC
        Me.Sap = New Sap
        Me.Seed = New Seed

        ' Each Checked value is compared as the text "False", and And evaluates all three, so the
        ' message appears only when no box is checked.
        If ch_IncludeMatureReport.Checked.ToString = "False" And
            ch_IncludeSapling.Checked.ToString = "False" And
            ch_IncludeSeedling.Checked.ToString = "False" Then
            MsgBox("No 'Include in Report' checkbox(s) selected")
            Return 0
        End If

        Dim _CSVData As New DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
        Dim InOrOut As String
        Dim SpeciesSelectedCount As Integer
        Dim CurrentSelectedTabName As String

        CurrentSelectedTabName = Me.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name

        ' Only the SizeClassReport tab goes on, and any other selected tab returns 0 without a
        ' message.
        Select Case CurrentSelectedTabName

            Case "SizeClassReport"
                SpeciesSelectedCount = Me.lb_SpeciesSelected.Items.Count

                If SpeciesSelectedCount < 1 Then
                    MsgBox("No Species Selected")
                    Return 0
                Else
                    Species_Load()
                    Me.Cursor = Cursors.WaitCursor
                    If CSVOnly = True Then
                        InOrOut = "CSV"
                    Else
                        InOrOut = "Report"
                    End If

                    Dim r As Integer
                    Try
                        ' Finally restores the cursor even if Report_Creator throws. The exception
                        ' then passes to the caller, because this function has no Catch.
                        r = Report_Creator(_CSVData, InOrOut)
                    Finally
                        Cursor = Cursors.Default
                    End Try
                    ' Exit Function returns the Integer default, 0, so a failed report is reported
                    ' the same way as a failed precondition.
                    If r = 0 Then Exit Function
                End If

            Case Else
                Return 0

        End Select

        Return 1

    End Function

End Class ' Analysis_Builder
End Namespace
