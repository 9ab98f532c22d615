' Collects the settings for a batch of macro plots (count, start number, increment, name and
' whether the number goes before or after it, project unit, monitoring status, type, purpose, date
' and protocols) and hands them to CreateMacroPlotBatch on the shared data instance. The
' constructor fills the type and project unit combo boxes from lookup tables, each led by a blank
' row, and choosing a project unit rebuilds the monitoring status list for it. Saving runs the
' field checks in btnSave_Click and then StoreData, which may add a typed-in project unit, fills
' in missing monitoring status names and writes both tables before creating the batch. Closing the
' form rejects pending project unit, macro plot and monitoring status changes on the shared
' dataset, and NeedsRefreshed becomes True only after a batch is created.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports TD.SandBar
Public Class MacroPlot_BatchBuilder

#Region "Private"
    ''' <summary>
    ''' Passed to the protocol selector dialog; StoreData joins whatever GUIDs it holds with commas
    ''' for the batch call.
    ''' </summary>
    Private _ProtocolList As List(Of Guid)
    ''' <summary>
    ''' Detached sample event row built in the constructor only so the protocol selector has a row
    ''' to work with; it is never added to its table.
    ''' </summary>
    Private _TempSampleEvent As SampleEventRow
    Private _TempSampleEventTable As PELTALINDataSet.SampleEventDataTable
#End Region

#Region "Public"
    ''' <summary>
    ''' Starts False and is set True only after CreateMacroPlotBatch returns 1, just before the form
    ''' closes.
    ''' </summary>
    Public NeedsRefreshed As Boolean
#End Region

#Region "Subs/Functions"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Discards pending project unit and macro plot edits on the shared dataset, including a
        ' project unit added by btnNewMonitoringStatus_Click, before closing.
        My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.RejectChanges()
        My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.RejectChanges()
        Me.Close()
    End Sub

    Private Sub mniSave_BeforePopup(ByVal sender As Object, ByVal e As TD.SandBar.MenuPopupEventArgs) Handles mniSave.BeforePopup

    End Sub

    Private Sub mniClose_BeforePopup(ByVal sender As Object, ByVal e As TD.SandBar.MenuPopupEventArgs) Handles mniClose.BeforePopup
        ' Opening the Close menu closes the form at once; the FormClosed handler then does the
        ' rollback.
        Me.Close()
    End Sub

    Private Sub btnAssignProtocols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignProtocols.Click

        ' The dialog receives the form's protocol list and the temporary sample event. Nothing is
        ' read back here, so a selection reaches StoreData only through _ProtocolList.
        Dim psDialog As New WinControls.Protocol.Protocol_Selector(_ProtocolList, _TempSampleEvent)
        psDialog.ShowDialog()


    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Users above Manager level get a DropDownList and can only pick an existing project unit.
        ' Others can type a new name, which StoreData or btnNewMonitoringStatus_Click then adds as
        ' a unit.
        If My.Application.gbl_UserAccessLevel > PELTALIN.Utilities.UserAccessLevel.Manager Then
            cbProjectUnits.DropDownStyle = ComboBoxStyle.DropDownList
        End If

        ' Add any initialization after the InitializeComponent() call.
        NeedsRefreshed = False

        _ProtocolList = New List(Of System.Guid)

        _TempSampleEventTable = New PELTALINDataSet.SampleEventDataTable
        ' The row comes from the private table and is never added to it, so its placeholder values
        ' (default GUIDs, the TempMon status, the current date) stay out of the shared dataset.
        _TempSampleEvent = _TempSampleEventTable.NewRow
        _TempSampleEvent.SampleEvent_GUID = New Guid
        _TempSampleEvent.SampleEvent_Plot_GUID = New Guid
        _TempSampleEvent.SampleEvent_Comment = ""
        _TempSampleEvent.SampleEvent_Date = Date.Now
        _TempSampleEvent.SampleEvent_DefaultMonitoringStatus = "TempMon"
        _TempSampleEvent.SampleEvent_UV1 = ""
        _TempSampleEvent.SampleEvent_UV2 = ""
        _TempSampleEvent.SampleEvent_UV3 = ""
        _TempSampleEvent.SampleEvent_Who = ""


        ' The columns are untyped, and a leading blank row with DBNull lets the user leave the
        ' type unset. StoreData passes cbType.Text, the type name, not its GUID.
        Dim DT_MacroPlotType As New DataTable("LU_MacroPlot_Type")
        DT_MacroPlotType.Columns.Add("Name")
        DT_MacroPlotType.Columns.Add("GUID")

        'add a blank line
        Dim DR As DataRow = DT_MacroPlotType.NewRow
        DR("Name") = ""
        DR("GUID") = DBNull.Value
        DT_MacroPlotType.Rows.Add(DR)

        For Each TypeRow As PELTALINDataSet.LU_MacroPlot_TypeRow In My.Application.CurrentPELTALINDataInstance.DataSet.LU_MacroPlot_Type
            DR = DT_MacroPlotType.NewRow
            DR("Name") = TypeRow.LU_MacroPlotType_Name
            DR("GUID") = TypeRow.LU_MacroPlotType_GUID
            DT_MacroPlotType.Rows.Add(DR)
        Next
        cbType.DataSource = DT_MacroPlotType
        cbType.DisplayMember = "Name"
        cbType.ValueMember = "GUID"

        ' Unlike the type table, the GUID column is typed, so SelectedValue comes back as a Guid
        ' that StoreData can CType directly. The blank first row yields DBNull.
        Dim DTProjectUnit As New DataTable("ProjectUnit")
        DTProjectUnit.Columns.Add("Name", GetType(String))
        DTProjectUnit.Columns.Add("GUID", GetType(Guid))

        'add a blank line
        DR = DTProjectUnit.NewRow
        DR("Name") = ""
        DR("GUID") = DBNull.Value
        DTProjectUnit.Rows.Add(DR)

        For Each ProjectUnitRow As ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
            DR = DTProjectUnit.NewRow
            DR("Name") = ProjectUnitRow.ProjectUnit_Name
            DR("GUID") = ProjectUnitRow.ProjectUnit_GUID
            DTProjectUnit.Rows.Add(DR)
        Next
        cbProjectUnits.DataSource = DTProjectUnit
        cbProjectUnits.DisplayMember = "Name"
        cbProjectUnits.ValueMember = "GUID"

        ' Shows the date as year/month/day. StoreData passes dtpSampleEventDate.Value, so the
        ' format affects display only.
        dtpSampleEventDate.CustomFormat = "yyyy/MM/dd"
        dtpSampleEventDate.Format = DateTimePickerFormat.Custom

        ' Selects the first prefix/suffix option so SelectedItem has a value when StoreData and
        ' willDuplicate read it.
        cbPrefixSuffix.SelectedIndex = 0

    End Sub

    Private Sub cbProjectUnits_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProjectUnits.Leave

        ' Acts only when the typed text is bound to no item. Names are compared trimmed and
        ' upper-cased, so "north unit " selects a row named "North Unit". If nothing matches,
        ' SelectedValue stays Nothing and StoreData treats the text as a new project unit.
        If cbProjectUnits.SelectedValue Is Nothing Then
            'due to a bug in the framework where selectedvalue is not updated on change because the datasource is not sorted=empty
            If String.IsNullOrEmpty(cbProjectUnits.SelectedText) And Not String.IsNullOrEmpty(cbProjectUnits.Text.Trim) Then
                'selected text was empty because the item was not selected -- OR it had a value of null
                'set the index if the text matches the name
                'checks for null on the selectedvalue/item. iterate for a match on the name
                For Each ProjUnitRowView As System.Data.DataRowView In cbProjectUnits.Items
                    If CStr(ProjUnitRowView("Name")).Trim.ToUpper = cbProjectUnits.Text.Trim.ToUpper Then
                        cbProjectUnits.SelectedItem = ProjUnitRowView
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cbProjectUnits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProjectUnits.SelectedIndexChanged
        ' Cleared first so that a blank or unmatched project unit leaves the status list empty
        ' instead of showing the previous unit's statuses.
        cbMonitoringStatus.DataSource = Nothing

        If IsDBNull(cbProjectUnits.SelectedValue) Or cbProjectUnits.SelectedValue Is Nothing Then
            Exit Sub
        End If

        Dim DT_MonitoringStatus As New DataTable("MonitoringStatus")
        DT_MonitoringStatus.Columns.Add("Name", GetType(String))
        DT_MonitoringStatus.Columns.Add("GUID", GetType(Guid))

        ' Filters statuses by the selected unit's GUID text and sorts them by
        ' MonitoringStatus_Order. With no matching rows the loop never runs, so the bound table is
        ' empty and has no blank entry either.
        Dim MSRows() As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select("MonitoringStatus_ProjectUnit_GUID = '" & cbProjectUnits.SelectedValue.ToString & "'", "MonitoringStatus_Order")

        For i As Integer = 0 To MSRows.Length - 1
            Dim DR As DataRow
            DR = DT_MonitoringStatus.NewRow

            ' The blank choice is added only on the first pass, before the first real status, so
            ' it sits at index 0.
            If i = 0 Then
                'add a blank as the first choice
                DR("Name") = ""
                DR("GUID") = DBNull.Value
                DT_MonitoringStatus.Rows.Add(DR)
                DR = DT_MonitoringStatus.NewRow
            End If

            'add the monitoring status into the dropdown

            DR("Name") = ""
            ' The display name is prefix, base and suffix joined with no separator, skipping null
            ' parts: prefix "P", base "Oak" and a null suffix give "POak".
            If Not IsDBNull(MSRows(i)("MonitoringStatus_Prefix")) Then
                DR("Name") = DR("Name") & CStr(MSRows(i)("MonitoringStatus_Prefix"))
            End If
            If Not IsDBNull(MSRows(i)("MonitoringStatus_Base")) Then
                DR("Name") = DR("Name") & CStr(MSRows(i)("MonitoringStatus_Base"))
            End If
            If Not IsDBNull(MSRows(i)("MonitoringStatus_Suffix")) Then
                DR("Name") = DR("Name") & CStr(MSRows(i)("MonitoringStatus_Suffix"))
            End If
            DR("GUID") = CType(MSRows(i)("MonitoringStatus_GUID"), Guid)
            DT_MonitoringStatus.Rows.Add(DR)
        Next


        cbMonitoringStatus.DataSource = DT_MonitoringStatus
        cbMonitoringStatus.DisplayMember = "Name"
        cbMonitoringStatus.ValueMember = "GUID"

    End Sub

    ''' <summary>
    ''' The parsed value is discarded. The text is kept only if it parses as an Integer and is
    ''' cleared otherwise, so btnSave_Click then reports it as missing.
    ''' </summary>
    Private Sub txtNumPlots_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumPlots.Leave
        If String.IsNullOrEmpty(txtNumPlots.Text.Trim) = False Then
            Try
                Dim tmp As Integer = Integer.Parse(txtNumPlots.Text.Trim)
            Catch ex As Exception
                txtNumPlots.Text = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same rule as txtNumPlots_Leave: non-integer text is cleared on leaving the box.
    ''' </summary>
    Private Sub txtStartNumber_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartNumber.Leave
        If String.IsNullOrEmpty(txtStartNumber.Text.Trim) = False Then
            Try
                Dim tmp As Integer = Integer.Parse(txtStartNumber.Text.Trim)
            Catch ex As Exception
                txtStartNumber.Text = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same rule again for the increment field.
    ''' </summary>
    Private Sub txtIncrementBy_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementBy.Leave
        If String.IsNullOrEmpty(txtIncrementBy.Text.Trim) = False Then
            Try
                Dim tmp As Integer = Integer.Parse(txtIncrementBy.Text.Trim)
            Catch ex As Exception
                txtIncrementBy.Text = ""
            End Try
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Access levels at Reader or higher are refused before any field check runs.
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim msg As String = ""

        ' Only the three number fields set requiredMissing. A missing name is reported but does
        ' not block the range check below.
        Dim requiredMissing As Boolean = False

        If String.IsNullOrEmpty(txtNumPlots.Text.Trim) Then
            msg = msg & "Please specify the number of plots to create." & vbCrLf
            requiredMissing = True
        End If

        If String.IsNullOrEmpty(txtStartNumber.Text.Trim) Then
            msg = msg & "Please specify the start number." & vbCrLf
            requiredMissing = True
        End If

        If String.IsNullOrEmpty(txtIncrementBy.Text.Trim) Then
            msg = msg & "Please specify the number to increment by." & vbCrLf
            requiredMissing = True
        End If

        If String.IsNullOrEmpty(txtName.Text.Trim) Then
            msg = msg & "Please specify a name for the macro plots." & vbCrLf
        End If

        If requiredMissing = False Then
            'validate that the START, INCREMENT BY AND NUM OF PLOTS does not exceed number of 999 (based on naming convention for plots)
            Dim startingNum As Integer = Integer.Parse(txtStartNumber.Text)
            Dim incBy As Integer = Integer.Parse(txtIncrementBy.Text)
            Dim numPlots As Integer = Integer.Parse(txtNumPlots.Text)
            Dim finalPlotNumber As Integer
            ' The last plot number is start + (count - 1) * increment. Start 5, increment 10 and
            ' 100 plots give 5 + 99 * 10 = 995, which is accepted, while 101 plots give 1005 and
            ' are reported.
            finalPlotNumber = startingNum + (((numPlots) - 1) * incBy)
            If finalPlotNumber > 999 Then
                msg = msg & "The Start, Increment By and Number of plots will exceed the number 999" & vbCrLf
            End If
        End If

        ' All problems are shown together in one message, and StoreData runs only when none were
        ' found.
        If String.IsNullOrEmpty(msg) = False Then
            MsgBox("Please fix the following errors before continuing: " & vbCrLf & msg)
        Else
            StoreData()
            Exit Sub
        End If

    End Sub

    Private Sub StoreData()

        ' changeTime is set only when auditing is on; otherwise the Date default is passed to the
        ' update and batch calls.
        Dim auditing As Boolean = My.Application.gbl_AuditingEnabled
        Dim changeTime As Date
        If auditing Then
            changeTime = Date.UtcNow
        End If

        ' Starts as a default Guid. It is replaced by a new GUID if a project unit is added below,
        ' and by the combo box value when an existing unit is selected.
        Dim project_unit_guid As New Guid
        Dim monitoring_status_guid As Guid
        Dim batchCreationResult As Integer


        ' Answering No returns before any unit or status is written.
        If willDuplicate() Then
            Dim result As MsgBoxResult = MsgBox("This will create duplicate macro plot names within the administrative unit." & vbCrLf & "Do you wish to continue?", MsgBoxStyle.YesNo, "Duplicates Detected")

            If result = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'if this is a new project unit, add it
        If cbProjectUnits.SelectedValue Is Nothing And Not String.IsNullOrEmpty(cbProjectUnits.Text.Trim) Then
            ' Reached when the typed name matched no list item. The new GUID also serves as the
            ' original GUID and is kept in project_unit_guid, because SelectedValue stays Nothing
            ' and the later lookup does not overwrite it.
            Dim NewProjectUnitRow As ProjectUnitRow
            NewProjectUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.NewProjectUnitRow
            project_unit_guid = System.Guid.NewGuid
            NewProjectUnitRow.ProjectUnit_GUID = project_unit_guid
            NewProjectUnitRow.ProjectUnit_Name = cbProjectUnits.Text.Trim
            NewProjectUnitRow.ProjectUnit_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID()
            NewProjectUnitRow.ProjectUnit_Original_GUID = project_unit_guid ' record needs to exist in this template to be valid
            My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.AddProjectUnitRow(NewProjectUnitRow)
        End If

        'build the name of each monitoring status that has none from its prefix, base and suffix
        Dim pusr As PELTALINDataSet.MonitoringStatusRow

        ' Covers every monitoring status in the dataset, not only those of the selected unit. A
        ' name stays null when prefix, base and suffix are all null or empty.
        For Each pusr In My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
            If pusr.IsMonitoringStatus_NameNull Then
                pusr.MonitoringStatus_Name = ""

                If Not pusr.IsMonitoringStatus_PrefixNull Then
                    pusr.MonitoringStatus_Name = pusr.MonitoringStatus_Name & pusr.MonitoringStatus_Prefix.ToString
                End If

                If Not pusr.IsMonitoringStatus_BaseNull Then
                    pusr.MonitoringStatus_Name = pusr.MonitoringStatus_Name & pusr.MonitoringStatus_Base.ToString
                End If

                If Not pusr.IsMonitoringStatus_SuffixNull Then
                    pusr.MonitoringStatus_Name = pusr.MonitoringStatus_Name & pusr.MonitoringStatus_Suffix.ToString
                End If

                'so if this is empty now, then set it to null
                If pusr.MonitoringStatus_Name = String.Empty Then
                    pusr.SetMonitoringStatus_NameNull()
                End If

            End If
        Next

        ' Project units are written before monitoring statuses, and both are written before
        ' CreateMacroPlotBatch receives the unit and status GUIDs.
        My.Application.CurrentPELTALINDataInstance.UpdateProjectUnit(False, auditing, changeTime)
        My.Application.CurrentPELTALINDataInstance.UpdateMonitoringStatus(auditing, changeTime)

        monitoring_status_guid = Guid.Empty
        ' A selected blank row gives DBNull, whose ToString is empty, so the GUID set above is
        ' kept. An existing unit's Guid replaces it.
        If cbProjectUnits.SelectedValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(cbProjectUnits.SelectedValue.ToString) Then
                project_unit_guid = CType(cbProjectUnits.SelectedValue, System.Guid)
            End If
        End If

        ' monitoring_status_guid stays Guid.Empty when no status or the blank row is selected.
        If cbMonitoringStatus.SelectedValue IsNot Nothing Then
            If Not String.IsNullOrEmpty(cbMonitoringStatus.SelectedValue.ToString) Then
                monitoring_status_guid = CType(cbMonitoringStatus.SelectedValue, System.Guid)
            End If
        End If

        'convert the list to a string to store
        Dim temp As String = vbNullString
        ' Joins protocol GUIDs with commas, so two entries give "g1,g2". An empty list leaves temp
        ' as vbNullString.
        For i As Integer = 0 To _ProtocolList.Count - 1
            If i > 0 Then
                temp += ","
            Else
                temp = ""
            End If

            temp += _ProtocolList(i).ToString
        Next

        'call the function to enter the macroplots, and save them
        batchCreationResult = My.Application.CurrentPELTALINDataInstance.CreateMacroPlotBatch(My.Application.gbl_RegistrationUnitGUID(), project_unit_guid, Integer.Parse(txtNumPlots.Text), dtpSampleEventDate.Value, monitoring_status_guid, Integer.Parse(txtStartNumber.Text), Integer.Parse(txtIncrementBy.Text), txtName.Text, cbPrefixSuffix.SelectedItem.ToString, cbType.Text, txtPurpose.Text, temp, auditing, changeTime)

        ' Only a result of 1 shows the success message and closes the form; any other value leaves
        ' the form open and shows nothing here.
        If batchCreationResult = 1 Then
            'success
            MsgBox("Macro plots created!")
            NeedsRefreshed = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Builds one plot name per planned number, zero-padded to three digits, and ORs equality tests
    ''' into a filter on the shared MacroPlot table. With start 7, increment 1 and name "Plot", the
    ''' names are "Plot007", "Plot008" and so on; when "Suffix" is selected the digits come first,
    ''' giving "007Plot". It relies on btnSave_Click having checked that the three number fields
    ''' parse.
    ''' </summary>
    Private Function willDuplicate() As Boolean

        'constructs the criteria from the inputs and uses it to check the dataset for duplicate plot names

        Dim statement As String = ""

        Dim plotnames As New ArrayList

        For i As Integer = 0 To Integer.Parse(Me.txtNumPlots.Text.Trim) - 1
            Dim plotname As String = ""
            Dim tmpPlotNum As Integer = Integer.Parse(Me.txtStartNumber.Text.Trim) + (i) * Integer.Parse(Me.txtIncrementBy.Text.Trim)
            Dim tmpPlotNumStr As String = tmpPlotNum.ToString
            tmpPlotNumStr = tmpPlotNumStr.PadLeft(3, "0"c)
            If CStr(Me.cbPrefixSuffix.SelectedItem) = "Suffix" Then
                plotname = tmpPlotNumStr & Me.txtName.Text.Trim
            Else
                plotname = Me.txtName.Text.Trim & tmpPlotNumStr
            End If

            If i <> 0 Then
                statement = statement & " OR "
            End If
            ' Single quotes in the name are doubled so the filter literal stays intact, for
            ' example O'Hare becomes O''Hare.
            statement = statement & "MacroPlot_Name = '" & plotname.Replace("'", "''") & "'"

        Next

        ' Matches against every macro plot row loaded in the table, so any single name clash
        ' returns True.
        Dim FoundRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select(statement)

        If FoundRows.Length > 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    Private Sub btnNewMonitoringStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewMonitoringStatus.Click
        'launches the monitoring status builder
        'after the builder closes, the procedure checks the builder object for the monitoring status row
        'to determine if something was created. nothing is passed back.

        Dim msb As WinControls.MonitoringStatus.MonitoringStatus_Builder

        If cbProjectUnits.SelectedItem IsNot Nothing Then
            'the dropdown has something in it - 

            Dim selectPURows As DataRow()
            ' The blank row's DBNull value becomes an empty string and matches no unit. That
            ' leaves msb Nothing, so control falls to the block below, which shows a message when
            ' the text is also empty.
            selectPURows = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Select("CONVERT(ProjectUnit_GUID,'System.String')='" & cbProjectUnits.SelectedValue.ToString & "'")

            If selectPURows.Length = 1 Then
                'found it, build call the proper control
                'get the selected value of the project unit dropdown
                msb = New WinControls.MonitoringStatus.MonitoringStatus_Builder(CType(selectPURows(0), ProjectUnitRow))
                ' After the builder closes, the status list is rebuilt so that a newly created
                ' status is present before the code tries to select it.
                msb.ShowDialog()

                'refresh the monitoringstatus list
                Call cbProjectUnits_SelectedIndexChanged(Nothing, Nothing)

                'this will use the object reference to determine the GUID that was created
                If msb.MonitoringStatusRow IsNot Nothing Then
                    'find the dropdown value the same as the GUID of the one just created.. and set the selected index to that
                    For Each msj As DataRowView In cbMonitoringStatus.Items
                        If Not IsDBNull(msj.Item("GUID")) Then
                            If msj.Item("GUID").ToString = "00000000-0000-0000-0000-000000000000" Then
                                Continue For
                            End If
                            If msj.Item("GUID").ToString = msb.MonitoringStatusRow.MonitoringStatus_GUID.ToString Then
                                cbMonitoringStatus.SelectedItem = msj
                                Exit For
                            End If
                        End If
                    Next
                End If

            End If

        End If

        ' Reached when no item is selected or the selected unit was not found exactly once; the
        ' text typed in the box then becomes a new project unit.
        If msb Is Nothing Then
            'there was no PU selected in the dropdown
            If Not String.IsNullOrEmpty(cbProjectUnits.Text.Trim) Then
                'add the name if a name entered into the box

                'add a new project unit also into the dataset
                Dim DR_PU As DataRow

                ' Added straight to the shared dataset but not written here. Because the rebound
                ' combo then selects this row, StoreData sees a SelectedValue and does not add the
                ' unit a second time; Cancel or closing the form rejects it.
                DR_PU = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.NewRow
                Dim projunitguid As New Guid
                projunitguid = System.Guid.NewGuid
                DR_PU("ProjectUnit_GUID") = projunitguid
                DR_PU("ProjectUnit_Name") = cbProjectUnits.Text.Trim()
                DR_PU("ProjectUnit_RegistrationUnitGUID") = My.Application.gbl_RegistrationUnitGUID()
                DR_PU("ProjectUnit_Original_Guid") = projunitguid

                My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows.Add(DR_PU)

                'need to re-bind the dropdown and set the new entry as the selected item...

                Dim DT_ProjectUnit As New DataTable("ProjectUnit")
                DT_ProjectUnit.Columns.Add("Name", GetType(String))
                DT_ProjectUnit.Columns.Add("GUID", GetType(Guid))

                Dim DR As DataRow
                DR = DT_ProjectUnit.NewRow
                DR("Name") = ""
                DR("GUID") = DBNull.Value

                For Each ProjectUnitRow As ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
                    DR = DT_ProjectUnit.NewRow
                    DR("Name") = ProjectUnitRow.ProjectUnit_Name
                    DR("GUID") = ProjectUnitRow.ProjectUnit_GUID
                    DT_ProjectUnit.Rows.Add(DR)
                Next
                cbProjectUnits.DataSource = DT_ProjectUnit
                cbProjectUnits.DisplayMember = "Name"
                cbProjectUnits.ValueMember = "GUID"

                'now build the monitoring status for the new project unit
                msb = New WinControls.MonitoringStatus.MonitoringStatus_Builder(CType(DR_PU, ProjectUnitRow))
                ' The builder gets the new unit's row. The new unit is selected by GUID only after
                ' the builder closes, and the status list is then rebuilt explicitly.
                msb.ShowDialog()

                'select the added PU 
                For Each pusi As DataRowView In cbProjectUnits.Items
                    If CType(pusi.Item("GUID"), Guid) = CType(DR_PU("ProjectUnit_GUID"), Guid) Then
                        cbProjectUnits.SelectedItem = pusi
                        Exit For
                    End If
                Next

                Call cbProjectUnits_SelectedIndexChanged(Nothing, Nothing)

                'this will use the object reference to determine the GUID that was created
                If msb.MonitoringStatusRow IsNot Nothing Then
                    'find the dropdown value the same as the GUID of the one just created.. and set the selected index to that
                    For Each msj As DataRowView In cbMonitoringStatus.Items
                        If Not IsDBNull(msj("GUID")) Then
                            If CType(msj("GUID"), Guid) = msb.MonitoringStatusRow.MonitoringStatus_GUID Then
                                cbMonitoringStatus.SelectedItem = msj
                                Exit For
                            End If
                        End If
                    Next
                End If

            Else
                'if the text is blank then need a project unit name
                MsgBox("You must select or enter a new project unit to create new macro plots")
                Exit Sub
            End If
        End If

    End Sub

    Private Sub MacroPlot_BatchBuilder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, including after a successful save, and rejects pending project
        ' unit, macro plot and monitoring status changes whenever the dataset reports any.
        If My.Application.CurrentPELTALINDataInstance.DataSet.HasChanges Then
            My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.RejectChanges()
            My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.RejectChanges()
            My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.RejectChanges()
            Me.Close()
        End If
    End Sub

    Private Sub cbProjectUnits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProjectUnits.TextChanged
        ' Each text change rebuilds the status list from whatever SelectedValue currently holds.
        Call Me.cbProjectUnits_SelectedIndexChanged(sender, e)
    End Sub

#End Region

End Class
