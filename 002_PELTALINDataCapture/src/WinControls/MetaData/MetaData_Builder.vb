' Lets the user create or edit one metadata record that belongs to a project unit, held in the
' application's shared dataset. Each constructor binds the text boxes and the date picker to the
' MetaData table through MetaDataBindingSource. It then settles which row is being edited: a new
' row built by the AddingNew handler, a row found by GUID, or a row passed in. Finally it filters
' the binding source to that row's GUID. _MetaDataRow is the state every later method reads:
' ShowErrors and ShowTabErrors turn its column errors into error-provider icons and tab images,
' and the overrides at the end commit edits, block saving while errors remain, and word the change
' message. Each method catches its own exceptions and hands them to ExceptionHandling with False,
' so failures are logged instead of propagated.
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports System.ComponentModel

Namespace WinControls.MetaData
''' <summary>
''' All three constructors follow the same order: bind the controls, set _MetaDataRow and
''' _ProjectUnitRow, filter to the row's GUID, then show errors. If any step throws, the rest are
''' skipped, the exception is logged, and the constructor still completes with whatever state had
''' been reached.
''' </summary>
Public Class MetaData_Builder

#Region " Declarations "

    ''' <summary>
    ''' the currently selected metadata row.
    ''' </summary>
    ''' <remarks></remarks>
    Private _MetaDataRow As PELTALINDataAccess.PELTALINDataSet.MetaDataRow

    ''' <summary>
    ''' Project unit that owns the metadata. Its name fills txtProjectUnitName, and for a new row
    ''' its GUID is copied into MetaData_ProjectUnit_GUID.
    ''' </summary>
    Private _ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow

    ''' <summary>
    ''' The implicit values 0 to 3 are assigned straight to the tabs' ImageIndex, so reordering
    ''' these members changes which image each tab shows.
    ''' </summary>
    Private Enum _TabIcons
        tabEmpty
        tabContent
        tabContentError
        tabError
    End Enum

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Creates a new metadata row under the given project unit. A Nothing project unit throws
    ''' before any binding is made, which leaves the form unbound and _MetaDataRow as Nothing. Later
    ''' calls to ShowErrors then fail and are logged.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            If Not ProjectUnitRow Is Nothing Then
                _ProjectUnitRow = ProjectUnitRow
                txtProjectUnitName.Text = _ProjectUnitRow.ProjectUnit_Name
            Else
                Throw New Exception("No Project Unit avaliable for Metadata creation.")
            End If

            ' Set the Bindings Sources for this form
            SetMetadataBindingSources()

            _ProjectUnitRow = ProjectUnitRow

            ' The AddingNew handler creates and stores _MetaDataRow from _ProjectUnitRow,
            ' so the project unit must be assigned and the bindings set before this call, and the
            ' filter below must come after it.
            MetaDataBindingSource_AddingNew(MetaDataBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            ' The GUID comes from the one just generated in the AddingNew handler. The view
            ' narrows to the new row, so the bound controls edit that row.
            Me.MetaDataBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.MetaData_GUIDColumn.ColumnName, _MetaDataRow.MetaData_GUID)

            ShowErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Constructor to be used at form load.
    ''' </summary>
    ''' <param name="MetaData_GUID">The ID of the Metadata Row.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MetaData_GUID As System.Guid)
        ' Passes the shared dataset and the current solution name to the base constructor, the
        ' same as the other two constructors.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            ' Set the Bindings Sources for this form
            SetMetadataBindingSources()

            ' Find the metadata row.
            _MetaDataRow = My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.FindByMetaData_GUID(MetaData_GUID)

            ' The typed dataset's Find returns Nothing when no row has this key. The exception
            ' below then skips the remaining setup and goes to the logger.
            If _MetaDataRow Is Nothing Then
                ' The filter on the GUID asked for leaves the form no metadata to show or edit.
                Me.MetaDataBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.MetaData_GUIDColumn.ColumnName, MetaData_GUID)
                Throw New Exception("The Metadata you are attempting to edit does not exist in the database you are connected to.")
            End If

            ' The owning project unit is read through the row's parent relation, so the name shown
            ' comes from the stored data and not from a caller's argument.
            _ProjectUnitRow = _MetaDataRow.ProjectUnitRow
            txtProjectUnitName.Text = _ProjectUnitRow.ProjectUnit_Name

            Me.MetaDataBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.MetaData_GUIDColumn.ColumnName, _MetaDataRow.MetaData_GUID)

            ShowErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Constructor to be used when creating objectives related to metadata.
    ''' </summary>
    ''' <param name="MetadataRow">The metadata row to create objectives for.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MetadataRow As PELTALINDataAccess.PELTALINDataSet.MetaDataRow)
        ' Works like the GUID constructor but takes the row itself, so no lookup is needed. A
        ' Nothing row throws before any filter is set, which leaves the binding source unfiltered.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            ' Set the Bindings Sources for this form
            SetMetadataBindingSources()

            ' Find the metadata row.
            _MetaDataRow = MetadataRow

            If _MetaDataRow Is Nothing Then
                Throw New Exception("The Metadata you are attempting to edit does not exist in the database you are connected to.")
            End If

            _ProjectUnitRow = _MetaDataRow.ProjectUnitRow
            txtProjectUnitName.Text = _ProjectUnitRow.ProjectUnit_Name

            ' Narrows the view to the given row's GUID, so the bound controls show that row even
            ' if the table holds many.
            Me.MetaDataBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.MetaData_GUIDColumn.ColumnName, _MetaDataRow.MetaData_GUID)

            ShowErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Runs ShowErrors again once the form has loaded, so the control and tab icons match the row's
    ''' errors when the form first appears.
    ''' </summary>
    Private Sub MetaData_Builder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ShowErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

#End Region

#Region " DataBinding events "

    ''' <summary>
    ''' Builds a fresh MetaData row owned by _ProjectUnitRow and makes it the binding source's new
    ''' object. The first constructor also calls this directly and relies on it to set _MetaDataRow.
    ''' _ProjectUnitRow must be set first; if it is Nothing, the GUID copy throws and, once logged,
    ''' _MetaDataRow holds a row that was never added to the table.
    ''' </summary>
    Private Sub MetaDataBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles MetaDataBindingSource.AddingNew
        Try
            _MetaDataRow = My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.NewMetaDataRow

            _MetaDataRow.MetaData_GUID = System.Guid.NewGuid()
            ' A new row counts as its own original, so both GUID columns hold the same freshly
            ' generated value.
            _MetaDataRow.MetaData_Original_GUID = _MetaDataRow.MetaData_GUID

            _MetaDataRow.MetaData_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID

            ' Starts the name as an empty string rather than null, the date at the current local
            ' time, and the row unlocked. These columns therefore have values before the bound
            ' controls first read them.
            _MetaDataRow.MetaData_Name = ""
            _MetaDataRow.MetaData_Date = Now
            _MetaDataRow.MetaData_lock = False

            ' The row is added to the table before it is handed back, so the GUID filter set after this
            ' handler can find it.
            My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.AddMetaDataRow(_MetaDataRow)
            ' When AddNew raises the event, setting NewObject hands the row back to the binding
            ' source. In the direct call from the constructor, the event args are simply
            ' discarded.
            e.NewObject = _MetaDataRow
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after each push or pull of a bound value. ErrorText is empty on success, so this one
    ''' call both shows a conversion error beside the control and clears it once the value binds.
    ''' </summary>
    Private Sub MetaDataBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles MetaDataBindingSource.BindingComplete
        Try
            Me.MetaDataErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

#Region " Tab Control Handling "

    ''' <summary>
    ''' Recalculates the tab icons on every tab change, picking up any column errors or content
    ''' added since the last refresh.
    ''' </summary>
    Private Sub tabcFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcFields.SelectedIndexChanged
        Try
            ShowTabErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " DataBinding functions "

    ''' <summary>
    ''' Each control gets one binding here. WinForms rejects two bindings to the same property, so a
    ''' second call on the same form would fail at the first Add. Every constructor therefore calls
    ''' this exactly once, before it touches the filter.
    ''' </summary>
    Private Sub SetMetadataBindingSources()
        Try
            ' Set data property of MetaDataBindingSource
            Me.MetaDataBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MetaData.TableName
            Me.MetaDataBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

            ' Add control bindings.
            With My.Application.CurrentPELTALINDataInstance.DataSet.MetaData
                ' With formattingEnabled True, a binding formats and parses values, and a failed
                ' conversion is reported through BindingComplete's ErrorText instead of being
                ' thrown.
                Me.txtBurnPrescribe.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_BurnPrescribeColumn.ColumnName, True))
                Me.txtManageObj.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_ManageObjColumn.ColumnName, True))
                Me.txtMonitoringObj.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_MonitoringObjColumn.ColumnName, True))
                Me.txtObjVar.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_ObjVarColumn.ColumnName, True))
                Me.txtPysDesc.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_PysDescColumn.ColumnName, True))
                Me.txtBioDesc.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_BioDescColumn.ColumnName, True))
                Me.txtRejectCriteria.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_RejectCriteriaColumn.ColumnName, True))
                Me.txtFieldInst.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_FieldInstColumn.ColumnName, True))
                ' The date picker binds its Value rather than its Text, so the column receives a
                ' date and not a display string.
                Me.dtpDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", MetaDataBindingSource, .MetaData_DateColumn.ColumnName, True))
                Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_NameColumn.ColumnName, True))
                Me.txtHyperlink.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_HyperlinkDocsColumn.ColumnName, True))
                Me.txtComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", MetaDataBindingSource, .MetaData_CommentColumn.ColumnName, True))
            End With

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region " Error handling "

    ''' <summary>
    ''' Only the Name, Date and HyperlinkDocs columns have a control mapped here; errors on the
    ''' other columns show only as tab icons. Only columns currently in error are visited, so this
    ''' method sets icons, and clearing them is left to BindingComplete.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            ' GetColumnsInError returns an empty array when the row has no errors, so the loop
            ' body then never runs.
            For Each col As DataColumn In _MetaDataRow.GetColumnsInError()
                With My.Application.CurrentPELTALINDataInstance.DataSet.MetaData
                    Select Case col.ColumnName
                        Case .MetaData_NameColumn.ColumnName
                            Me.MetaDataErrorProvider.SetError(Me.txtName, _MetaDataRow.GetColumnError(col))
                        Case .MetaData_DateColumn.ColumnName
                            Me.MetaDataErrorProvider.SetError(Me.dtpDate, _MetaDataRow.GetColumnError(col))
                        Case .MetaData_HyperlinkDocsColumn.ColumnName
                            Me.MetaDataErrorProvider.SetError(Me.txtHyperlink, _MetaDataRow.GetColumnError(col))
                    End Select
                End With
            Next

            ' Tab icons are updated last so they reflect the same error state just shown on the
            ' controls.
            ShowTabErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Sets an image index and tooltip on each of the nine text tabs from its column. Every tab is
    ''' first reset to tabEmpty with no tooltip. A null column with an error gets tabContentError
    ''' and the error as tooltip. A non-null column with an error gets tabError and the error as
    ''' tooltip. A non-null, non-empty column with no error gets tabContent. GetColumnError returns
    ''' an empty string for a column with no error, which is why its Length serves as the test.
    ''' </summary>
    Private Sub ShowTabErrors()
        Dim ColList As New List(Of String)
        Try

            For Each col As DataColumn In _MetaDataRow.GetColumnsInError
                ColList.Add(col.ColumnName)
            Next

            With My.Application.CurrentPELTALINDataInstance.DataSet.MetaData
                ' Example: BurnPrescribe holding "abc" with no error reaches the ElseIf, finds
                ' Length 3 and sets index 1 (tabContent). Holding "" it stays at 0 (tabEmpty).
                ' Null with error text "x" gives index 2 and tooltip "x".
                tabBurnPrescribe.ImageIndex = _TabIcons.tabEmpty
                tabBurnPrescribe.ToolTipText = Nothing
                ' The null check comes first because reading a typed column property on a null
                ' value throws. The Length test on the value is therefore only safe in the Else
                ' branch.
                If _MetaDataRow.IsMetaData_BurnPrescribeNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_BurnPrescribeColumn).Length > 0 Then
                        tabBurnPrescribe.ImageIndex = _TabIcons.tabContentError
                        tabBurnPrescribe.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_BurnPrescribeColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_BurnPrescribeColumn).Length > 0 Then
                        tabBurnPrescribe.ImageIndex = _TabIcons.tabError
                        tabBurnPrescribe.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_BurnPrescribeColumn)
                    ElseIf _MetaDataRow.MetaData_BurnPrescribe.Length > 0 Then
                        tabBurnPrescribe.ImageIndex = _TabIcons.tabContent
                        tabBurnPrescribe.ToolTipText = Nothing
                    End If
                End If

                ' Same pattern as the block above, for ManageObj. Any change to the icon rules has
                ' to be made in all nine blocks to keep the tabs consistent.
                tabManageObj.ImageIndex = _TabIcons.tabEmpty
                tabManageObj.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_ManageObjNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_ManageObjColumn).Length > 0 Then
                        tabManageObj.ImageIndex = _TabIcons.tabContentError
                        tabManageObj.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_ManageObjColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_ManageObjColumn).Length > 0 Then
                        tabManageObj.ImageIndex = _TabIcons.tabError
                        tabManageObj.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_ManageObjColumn)
                    ElseIf _MetaDataRow.MetaData_ManageObj.Length > 0 Then
                        tabManageObj.ImageIndex = _TabIcons.tabContent
                        tabManageObj.ToolTipText = Nothing
                    End If
                End If

                tabMonitoringObj.ImageIndex = _TabIcons.tabEmpty
                tabMonitoringObj.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_MonitoringObjNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_MonitoringObjColumn).Length > 0 Then
                        tabMonitoringObj.ImageIndex = _TabIcons.tabContentError
                        tabMonitoringObj.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_MonitoringObjColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_MonitoringObjColumn).Length > 0 Then
                        tabMonitoringObj.ImageIndex = _TabIcons.tabError
                        tabMonitoringObj.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_MonitoringObjColumn)
                    ElseIf _MetaDataRow.MetaData_MonitoringObj.Length > 0 Then
                        tabMonitoringObj.ImageIndex = _TabIcons.tabContent
                        tabMonitoringObj.ToolTipText = Nothing
                    End If
                End If

                tabObjVar.ImageIndex = _TabIcons.tabEmpty
                tabObjVar.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_ObjVarNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_ObjVarColumn).Length > 0 Then
                        tabObjVar.ImageIndex = _TabIcons.tabContentError
                        tabObjVar.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_ObjVarColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_ObjVarColumn).Length > 0 Then
                        tabObjVar.ImageIndex = _TabIcons.tabError
                        tabObjVar.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_ObjVarColumn)
                    ElseIf _MetaDataRow.MetaData_ObjVar.Length > 0 Then
                        tabObjVar.ImageIndex = _TabIcons.tabContent
                        tabObjVar.ToolTipText = Nothing
                    End If
                End If

                ' PysDesc follows the same four outcomes: empty, content, error on a null value,
                ' or error on a non-null value.
                tabPysDesc.ImageIndex = _TabIcons.tabEmpty
                tabPysDesc.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_PysDescNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_PysDescColumn).Length > 0 Then
                        tabPysDesc.ImageIndex = _TabIcons.tabContentError
                        tabPysDesc.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_PysDescColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_PysDescColumn).Length > 0 Then
                        tabPysDesc.ImageIndex = _TabIcons.tabError
                        tabPysDesc.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_PysDescColumn)
                    ElseIf _MetaDataRow.MetaData_PysDesc.Length > 0 Then
                        tabPysDesc.ImageIndex = _TabIcons.tabContent
                        tabPysDesc.ToolTipText = Nothing
                    End If
                End If

                tabBioDesc.ImageIndex = _TabIcons.tabEmpty
                tabBioDesc.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_BioDescNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_BioDescColumn).Length > 0 Then
                        tabBioDesc.ImageIndex = _TabIcons.tabContentError
                        tabBioDesc.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_BioDescColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_BioDescColumn).Length > 0 Then
                        tabBioDesc.ImageIndex = _TabIcons.tabError
                        tabBioDesc.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_BioDescColumn)
                    ElseIf _MetaDataRow.MetaData_BioDesc.Length > 0 Then
                        tabBioDesc.ImageIndex = _TabIcons.tabContent
                        tabBioDesc.ToolTipText = Nothing
                    End If
                End If

                tabRejectCriteria.ImageIndex = _TabIcons.tabEmpty
                tabRejectCriteria.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_RejectCriteriaNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_RejectCriteriaColumn).Length > 0 Then
                        tabRejectCriteria.ImageIndex = _TabIcons.tabContentError
                        tabRejectCriteria.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_RejectCriteriaColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_RejectCriteriaColumn).Length > 0 Then
                        tabRejectCriteria.ImageIndex = _TabIcons.tabError
                        tabRejectCriteria.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_RejectCriteriaColumn)
                    ElseIf _MetaDataRow.MetaData_RejectCriteria.Length > 0 Then
                        tabRejectCriteria.ImageIndex = _TabIcons.tabContent
                        tabRejectCriteria.ToolTipText = Nothing
                    End If
                End If

                tabFieldInst.ImageIndex = _TabIcons.tabEmpty
                tabFieldInst.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_FieldInstNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_FieldInstColumn).Length > 0 Then
                        tabFieldInst.ImageIndex = _TabIcons.tabContentError
                        tabFieldInst.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_FieldInstColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_FieldInstColumn).Length > 0 Then
                        tabFieldInst.ImageIndex = _TabIcons.tabError
                        tabFieldInst.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_FieldInstColumn)
                    ElseIf _MetaDataRow.MetaData_FieldInst.Length > 0 Then
                        tabFieldInst.ImageIndex = _TabIcons.tabContent
                        tabFieldInst.ToolTipText = Nothing
                    End If
                End If

                ' The Comment tab is the last of the nine. Name, Date and hyperlink have no tab
                ' and are covered only by ShowErrors.
                tabComment.ImageIndex = _TabIcons.tabEmpty
                tabComment.ToolTipText = Nothing
                If _MetaDataRow.IsMetaData_CommentNull Then
                    If _MetaDataRow.GetColumnError(.MetaData_CommentColumn).Length > 0 Then
                        tabComment.ImageIndex = _TabIcons.tabContentError
                        tabComment.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_CommentColumn)
                    End If
                Else
                    If _MetaDataRow.GetColumnError(.MetaData_CommentColumn).Length > 0 Then
                        tabComment.ImageIndex = _TabIcons.tabError
                        tabComment.ToolTipText = _MetaDataRow.GetColumnError(.MetaData_CommentColumn)
                    ElseIf _MetaDataRow.MetaData_Comment.Length > 0 Then
                        tabComment.ImageIndex = _TabIcons.tabContent
                        tabComment.ToolTipText = Nothing
                    End If
                End If
            End With

        Catch ex As Exception
            ' An exception part way through leaves the earlier tabs updated and the later ones
            ' unchanged.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region " Custom Controls "

    Private Sub lnklblHyperlink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblHyperlink.LinkClicked
        Try
            ' In VB, comparing a String with Nothing using = is also true for an empty string, so
            ' an empty box shows this message too.
            If Me.txtHyperlink.Text = Nothing Then
                MsgBox("No Document entered.     ", MsgBoxStyle.Exclamation, "Document Hyperlink Error")
            Else
                ' Stretches link 0 over the whole label text and stores the path in it. e.Link,
                ' the clicked link, then carries that path to the start call below. The label must
                ' have at least one link, or this index throws and the general handler logs it.
                lnklblHyperlink.Links(0).Length = lnklblHyperlink.Text.Length
                lnklblHyperlink.Links(0).LinkData = txtHyperlink.Text
                lnklblHyperlink.LinkVisited = True
                ' Opens the path with the application associated with it. A missing file or one
                ' with no associated application raises Win32Exception, reported below as not
                ' found.
                ' Mono cannot start a document itself: where not on Windows the desktop's opener opens it
                If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & e.Link.LinkData.ToString() & """") Else System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
            End If
        Catch Win32Ex As System.ComponentModel.Win32Exception
            ' Quotes the text box value, which matches the path just handed to the opener because
            ' LinkData was copied from it.
            MsgBox("File '" & Me.txtHyperlink.Text & "' Not Found.     ", MsgBoxStyle.Exclamation, "Document Hyperlink Error")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens in a fixed folder and offers common document types first, with all files as the second
    ''' choice. Cancelling leaves the current path unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Me.OpenFileDialogDoc.InitialDirectory = "C:\PELTALIN\Documents"
            Me.OpenFileDialogDoc.Filter = "Documents (*.docx;*.doc;*.wpd;*.pdf;*.txt;*.xml)|*.docx;*.doc;*.wpd;*.pdf;*.txt;*.xml| All files (*.*)|*.*"
            If Me.OpenFileDialogDoc.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' txtHyperlink is bound to the HyperlinkDocs column, so the chosen path reaches
                ' the row through that binding rather than by a direct write.
                Me.txtHyperlink.Text = OpenFileDialogDoc.FileName
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " Base Builder support code "

    ''' <summary>
    ''' Overrides the base member. BindingSource.EndEdit applies any pending edit, writing values
    ''' typed into bound controls into _MetaDataRow so that checks on the row see them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Me.MetaDataBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Overrides the base member and only decides whether saving may go ahead; no data is written
    ''' here. It returns True when _MetaDataRow has no errors, False after a warning when it has
    ''' errors, and False when anything throws.
    ''' </summary>
    Protected Overrides Function Save_Records() As Boolean
        Try
            ' Before we save we make the comfirmations.
            ShowErrors()
            If Me._MetaDataRow.HasErrors = True Then
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                                "Metadata cannot be committed until all the errors on the form have been resolved.", _
                    "Metadata has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return False

            End If

            Return True

        Catch ex As Exception
            ' We log the exception and return false.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        ' Reached only after an exception has been logged, so a failed check counts as not ready
        ' to save.
        Return False
    End Function

    ''' <summary>
    ''' Builds the message from the date picker's displayed text and falls back to a generic
    ''' sentence when that text is empty. If an exception is logged, the function falls through the
    ''' Try and returns Nothing.
    ''' </summary>
    Protected Overrides Function GetChangesString() As String
        Try
            If Me.dtpDate.Text.Length > 0 Then
                Return "You have made changes to metadata entry of " & Me.dtpDate.Text & "."
            Else
                Return "You have made changes to this metadata entry."
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

End Class
End Namespace
