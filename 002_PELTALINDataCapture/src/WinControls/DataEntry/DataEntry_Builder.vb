' Shows a tab per protocol or method linked to one sample event and coordinates the data-entry
' controls on those tabs. On load, protocols that have a dedicated entry control each get their
' own tab. The methods of all other protocols get one generic method-entry tab each. Every
' embedded control is paused when created, and only the control on the selected tab is started,
' both after loading and on each tab switch. Error checks, end-edit, save, change tracking, close
' checks and cancel all work by walking the tab pages and forwarding the call to the single
' control on each page.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls

Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataCapture.WinControls.DataEntry

Namespace WinControls.DataEntry
    ''' <summary>
    ''' Builder host whose tab pages each hold exactly one embedded builder control; most members
    ''' find that control as Controls(0) of a page and check its type before casting.
    ''' </summary>
    Public Class DataEntry_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Sample event whose protocols and methods decide which tabs are built; it is also passed
        ''' to every embedded control and returned as the edit row.
        ''' </summary>
        Private _SampleEventRow As SampleEventRow
        ''' <summary>
        ''' Index of the tab whose control was last started. It begins at 0 because the first tab is
        ''' the one selected once loading ends, and the tab-change handler reads it to pause the
        ''' outgoing control.
        ''' </summary>
        Private _PreviousTabPage As Integer = 0
        ''' <summary>
        ''' Windows message that turns painting of a window on or off; load sends it with wParam 0
        ''' to suspend painting while tabs are added.
        ''' </summary>
        Private Const WM_SETREDRAW As Integer = 11

        ''' <summary>
        ''' Win32 SendMessage through platform invoke; Auto lets the runtime choose the ANSI or
        ''' Unicode entry point.
        ''' </summary>
        Private Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

        Public Sub New(ByVal SampleEventRow As SampleEventRow)
            ' The base builder is bound to the current data instance's dataset before the designer
            ' components exist.
            MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)
            InitializeComponent()

            Try
                _SampleEventRow = SampleEventRow
                ' The builder itself starts paused; the embedded controls are started individually
                ' once their tabs exist.
                Me.Pause()
                ' Cancelling at the builder level is routed to OnCancelChanges, which reverts each
                ' generic method tab.
                AddHandler Me.CancelChanges, AddressOf OnCancelChanges
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Builds every tab in two passes. First it walks the sample event's protocols and gives a
        ''' dedicated control to each one it recognises. Then it collects the methods of every
        ''' protocol it did not recognise and gives each method a generic entry control.
        ''' </summary>
        Private Sub DataEntry_Builder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Dim _SaveControlCursor As Cursor
            ' One shared connection object for all entry controls built below; it is created here
            ' but not opened in this method.
            Dim tempConn As IDbConnection
            ' InstanceType SQLCE opens a SQL Server Compact connection, and any other value uses
            ' SQL Server. The same connection object goes to every entry control built below.
            If My.Application.InstanceType = PELTALIN.DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLCE Then
                tempConn = New SqlServerCe.SqlCeConnection(My.Application.CurrentPELTALINDataInstance.ConnectionString)
            Else
                tempConn = New SqlClient.SqlConnection(My.Application.CurrentPELTALINDataInstance.ConnectionString)
            End If

            Try
                _SaveControlCursor = Cursor.Current
                ' The wait cursor stays on while controls are built; the Finally block puts back
                ' the cursor saved just before.
                Cursor.Current = Cursors.WaitCursor
                ' Painting is suspended so the tab control is not redrawn after each page is
                ' added.
                SendMessage(Me.Handle, WM_SETREDRAW, New IntPtr(0), IntPtr.Zero)

                ' Collects the protocols with no dedicated control; their methods become the
                ' generic tabs in the second pass.
                Dim lstProtocolsToShow As New List(Of Guid)
                ' Takes the protocol GUIDs linked to this sample event through the
                ' sample-event/protocol link table, builds a row filter on the protocol table from
                ' them, and sorts the view by protocol name.
                Dim mdvaProtocol As New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol, DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ToString, RelationshipTools.GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ToString, _SampleEventRow.SampleEvent_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_Protocol_GUIDColumn.ToString), False), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_NameColumn.ToString, DataViewRowState.CurrentRows)
                Dim iProtocolCount As Integer = mdvaProtocol.Count
                ' The view is walked from its last row down to its first, so dedicated tabs are
                ' appended in descending name order. With protocols named A, B and C, for example,
                ' the tabs come out C, B, A.
                While iProtocolCount > 0
                    iProtocolCount -= 1
                    ' Each row of the view is a typed protocol row from the protocol dataset.
                    Dim SampleEventProtocolRow As ProtocolRow = CType(mdvaProtocol.Item(iProtocolCount).Row, ProtocolRow)
                    ' The protocol GUID picks the branch, and each branch creates its own control
                    ' type. The steps are the same in every branch: a tab titled with the protocol
                    ' name, a control filling the tab and built from the sample event and shared
                    ' connection, the page added, then the control paused.
                    If SampleEventProtocolRow.Protocol_GUID = New Guid("0DB23ABA-D0DC-482D-B3BA-4A690D6004CB") Then
                        Dim tabPlotHeader As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        ' The control is built outside the inner Try, so an exception thrown by
                        ' its constructor reaches the outer Catch and stops all remaining tabs
                        ' from being built.
                        Dim PlotHeaderDataProt As New DataEntry_PlotDescriptionProtocolEntryControl(_SampleEventRow, tempConn)
                        PlotHeaderDataProt.Dock = DockStyle.Fill
                        tabPlotHeader.Controls.Add(PlotHeaderDataProt)
                        ' If adding the page or pausing its control throws, the user is told and
                        ' the page is removed again, and the loop continues with the next
                        ' protocol.
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabPlotHeader)
                            ' Every control is paused right after its page is added; only the
                            ' selected tab's control is started once the loop ends.
                            PlotHeaderDataProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Plot Description is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabPlotHeader)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("33D08062-0FB2-4555-BD9F-53AB5F73D98E") Then
                        Dim tabPlotHeader As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim PlotHeaderDataProt As New DataEntry_PlotDescriptionMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        PlotHeaderDataProt.Dock = DockStyle.Fill
                        tabPlotHeader.Controls.Add(PlotHeaderDataProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabPlotHeader)
                            PlotHeaderDataProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Plot Description - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabPlotHeader)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("CABE8884-DDFA-40E2-B2BC-70C92540314A") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim TreeDataProt As New DataEntry_TreeDataProtocolMethodEntryControl(_SampleEventRow, tempConn)
                        TreeDataProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(TreeDataProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            TreeDataProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Tree Data is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("387705C2-A62A-44BD-AEB7-FC1EB634A718") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim TreeDataProt As New DataEntry_TreeDataMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        TreeDataProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(TreeDataProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            TreeDataProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Tree Data - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("23190256-4a21-41a7-a83c-620c4baaf542") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        ' Same pattern as above with the surface-fuels control; only the control
                        ' type and message text differ between branches.
                        Dim SurfaceFuelsProt As New DataEntry_SurfaceFuelsProtocolEntryControl1(_SampleEventRow, tempConn)
                        SurfaceFuelsProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("21a86e4a-447d-468d-ac59-d7e2ce9504f6") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsFineProt As New DataEntry_SurfaceFuelsFineProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsFineProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsFineProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsFineProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Fine is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("770e735b-c64c-40aa-9990-557b4cb2ff33") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsCWDProt As New DataEntry_SurfaceFuelsCWDProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsCWDProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsCWDProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsCWDProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - CWD is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("89b0a2cc-3f83-4b97-91ea-8d68e29e07b6") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsdufflittProt As New DataEntry_SurfaceFuelsDuffLittProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsdufflittProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsdufflittProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsdufflittProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Duff/Litt is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("95745AED-3E79-47C7-99C4-E184246AEAD9") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsMetricProt As New DataEntry_SurfaceFuelsMetricProtocolEntryControl1(_SampleEventRow, tempConn)
                        SurfaceFuelsMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("fec6419e-7a9c-434a-b506-e41f5a496e05") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsFineMetricProt As New DataEntry_SurfaceFuelsMetricFineProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsFineMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsFineMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsFineMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Fine - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("27f1505f-97c8-4e81-b9dd-f11530f66b1c") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsCWDMetricProt As New DataEntry_SurfaceFuelsMetricCWDProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsCWDMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsCWDMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsCWDMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - CWD - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("f17b7230-cc48-4870-9ae0-290afcb1a08f") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsDuffLittMetricProt As New DataEntry_SurfaceFuelsMetricDuffLittProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsDuffLittMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsDuffLittMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsDuffLittMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Duff/Litt - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("01fa0540-7e5a-4369-a943-7435f4d77af9") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsVegProt As New DataEntry_SurfaceFuelsVegetationProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsVegProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsVegProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsVegProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Vegetation is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("BB000678-6868-4ADA-8F24-CA8AD2B50655") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsVegMetricProt As New DataEntry_SurfaceFuelsVegetationMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsVegMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsVegMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsVegMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Vegetation - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("5ceefc2d-c60f-45d9-8cc2-5496c81f81d1") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsExpDufflittProt As New DataEntry_SurfaceFuelsExpDuffLittProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsExpDufflittProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsExpDufflittProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsExpDufflittProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Expanded Duff and Litter is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("AFA5F5BC-1A7A-40BB-A617-4FF7DEDD0559") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim SurfaceFuelsExpDufflittMetricProt As New DataEntry_SurfaceFuelsExpDuffLittMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        SurfaceFuelsExpDufflittMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(SurfaceFuelsExpDufflittMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            SurfaceFuelsExpDufflittMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Surface Fuels - Expanded Duff and Litter - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("f5c2734e-001a-4547-9728-3a12e24fb32f") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        ' Same dedicated-tab pattern for the CBI protocol control.
                        Dim CBIProt As New DataEntry_CBIProtocolEntryControl(_SampleEventRow, tempConn)
                        CBIProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(CBIProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            CBIProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method CBI is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("4541C22C-0BEC-4A67-BE98-AF88632FD857") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim FireBehaviorProt As New DataEntry_FireBehaviorProtocolEntryControl(_SampleEventRow, tempConn)
                        FireBehaviorProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(FireBehaviorProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            FireBehaviorProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Fire Behavior is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("1407180B-AFA0-4D57-AEE1-E234250A7565") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim FireBehaviorMTCProt As New DataEntry_FireBehaviorMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        FireBehaviorMTCProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(FireBehaviorMTCProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            FireBehaviorMTCProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Fire Behavior - Metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("388AE003-1738-46C0-B1B1-440BDBC197DD") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim PhotoProt As New DataEntry_PhotoProtocolEntryControl(_SampleEventRow, tempConn)
                        PhotoProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(PhotoProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            PhotoProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Photos is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("70051262-e6b9-475d-b8c8-015d8a2cf55c") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        ' Same dedicated-tab pattern for the fixed-area-logs control; the next
                        ' branch is its metric counterpart.
                        Dim FALogsProt As New DataEntry_FALogsProtocolEntryControl(_SampleEventRow, tempConn)
                        FALogsProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(FALogsProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            FALogsProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Fixed Area Logs is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    ElseIf SampleEventProtocolRow.Protocol_GUID = New Guid("c9981e4c-1c3c-4ae6-ad39-da3eb614bfd5") Then
                        Dim tabAssociate As New TabPage(SampleEventProtocolRow.Protocol_Name)
                        Dim FALogsMetricProt As New DataEntry_FALogsMetricProtocolEntryControl(_SampleEventRow, tempConn)
                        FALogsMetricProt.Dock = DockStyle.Fill
                        tabAssociate.Controls.Add(FALogsMetricProt)
                        Try
                            Me.tabMethodTabControl.TabPages.Add(tabAssociate)
                            FALogsMetricProt.PauseTape()
                        Catch ex As Exception
                            MsgBox("The method Fixed Area Logs - metric is corrupted and could not be added")
                            Me.tabMethodTabControl.TabPages.Remove(tabAssociate)
                        End Try
                    Else
                        ' A GUID matching no branch gets no tab of its own; its methods are shown
                        ' through the generic method tabs instead.
                        lstProtocolsToShow.Add(SampleEventProtocolRow.Protocol_GUID)
                    End If
                End While

                ' Takes the union of method GUIDs linked through the protocol/method table to any
                ' collected protocol, filters the method table by them, and sorts by method name.
                ' A method shared by two such protocols is still one row of the view, so it gets
                ' one tab.
                Dim mdvaMethod As New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method, DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_GUIDColumn.ToString, RelationshipTools.GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.MM_Protocol_GUIDColumn.ToString, lstProtocolsToShow, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.MM_Method_GUIDColumn.ToString, RelationshipTools.VennArgVar.Union), False), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_NameColumn.ToString, DataViewRowState.CurrentRows)
                ' Generic tabs are appended after all dedicated tabs, in ascending method name
                ' order.
                For Each drvMethod As DataRowView In mdvaMethod
                    Dim MethodRow As MethodRow = CType(drvMethod.Row, MethodRow)
                    Dim tabPageMethod As New TabPage(MethodRow.Method_Name)
                    ' The generic control receives the method row, the sample event, both data
                    ' instances, the registration unit, the user's access level, the shared
                    ' connection and the auditing flag from application state.
                    Dim AssociateMethodEntryCtl As New DataEntry_SingleMethodEntryControl(MethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, My.Application.gbl_RegistrationUnitGUID, My.Application.gbl_UserAccessLevel, tempConn, My.Application.gbl_AuditingEnabled)
                    AssociateMethodEntryCtl.Dock = DockStyle.Fill
                    tabPageMethod.Controls.Add(AssociateMethodEntryCtl)
                    Me.tabMethodTabControl.TabPages.Add(tabPageMethod)
                    ' Paused like the dedicated controls, so that no tab but the selected one is
                    ' active.
                    AssociateMethodEntryCtl.Pause()
                Next
                ' With at least one tab, the selected one is normally the first page, which
                ' matches the starting value of _PreviousTabPage.
                If Not tabMethodTabControl.SelectedTab Is Nothing Then
                    DirectCast(tabMethodTabControl.SelectedTab.Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Start()
                End If
            Catch ex As Exception
                ' Any failure while building ends loading here; tabs added before the failure stay
                ' in place.
                LogExceptionInFormLoad(ex)
            Finally
                ' Any nonzero wParam turns painting back on. This runs whether loading finished or
                ' failed.
                SendMessage(Me.Handle, WM_SETREDRAW, New IntPtr(-1), IntPtr.Zero)
                ' Restores the cursor saved before loading, whether loading finished or failed.
                Cursor.Current = _SaveControlCursor
            End Try
        End Sub
        ''' <summary>
        ''' Stops a switch away from a tab whose control has unsaved changes. Otherwise it pauses
        ''' the outgoing tab's control, starts the incoming one, and records the new index.
        ''' </summary>
        Private Sub tabMethodTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMethodTabControl.SelectedIndexChanged
            ' Static, so the flag keeps its value between calls to this handler for this instance.
            Static Changing As Boolean = False
            Try

                ' Setting SelectedIndex below raises this event again, and the flag makes that
                ' nested call return at once. Without it, the nested call would pause and start
                ' controls and overwrite _PreviousTabPage.
                If Changing Then Exit Sub
                If _PreviousTabPage > -1 AndAlso tabMethodTabControl.TabPages.Count > 0 Then
                    ' The page is cast without a type check, so each page is expected to hold a
                    ' builder control as its first child.
                    If Not tabMethodTabControl.TabPages(_PreviousTabPage) Is Nothing AndAlso DirectCast(tabMethodTabControl.TabPages(_PreviousTabPage).Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).HasChanges Then
                        Changing = True
                        ' Moving the selection back to the previous tab keeps the user on the page
                        ' with pending changes.
                        tabMethodTabControl.SelectedIndex = _PreviousTabPage
                        MsgBox("You must save or cancel changes to switch tabs")
                        Changing = False
                        Exit Sub
                    ElseIf Not tabMethodTabControl.TabPages(_PreviousTabPage) Is Nothing AndAlso tabMethodTabControl.TabPages(_PreviousTabPage).Controls.Count = 1 AndAlso TypeOf (tabMethodTabControl.TabPages(_PreviousTabPage).Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                        DirectCast(tabMethodTabControl.TabPages(_PreviousTabPage).Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Pause()
                    End If
                End If
                ' SelectedIndex is -1 when no tab is selected; then nothing is started and the
                ' recorded index stays as it was.
                If tabMethodTabControl.SelectedIndex >= 0 Then
                    If Not tabMethodTabControl.TabPages(tabMethodTabControl.SelectedIndex) Is Nothing AndAlso tabMethodTabControl.TabPages(tabMethodTabControl.SelectedIndex).Controls.Count = 1 AndAlso TypeOf (tabMethodTabControl.TabPages(tabMethodTabControl.SelectedIndex).Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                        DirectCast(tabMethodTabControl.TabPages(tabMethodTabControl.SelectedIndex).Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Start()
                    End If
                    ' The recorded index only moves forward on an allowed switch, never on a
                    ' refused one.
                    _PreviousTabPage = tabMethodTabControl.SelectedIndex
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex)
            End Try
        End Sub

        ' Return True if errors exist; otherwise, return False.
        Private Function HasErrors() As Boolean
            ' Only generic method tabs are checked for errors; dedicated protocol controls are not
            ' asked. When errors exist, the user sees a warning naming each failing tab before
            ' True is returned.
            Try
                ' One line is gathered per failing tab, each starting with a line break. With two
                ' failing tabs the text has the header line followed by two lines of the form
                ' "<tab text> has Errors".
                Dim sbKeepTrack As New System.Text.StringBuilder
                For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                    If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl Then
                        If DirectCast(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl).HasErrors Then
                            sbKeepTrack.Append(vbCrLf & tabpageLoop.Text & " has Errors")
                        End If
                    End If
                Next
                If sbKeepTrack.Length > 0 Then
                    ' The header is inserted once, at position 0, ahead of the line breaks already
                    ' gathered, so it becomes the first line of the message.
                    sbKeepTrack.Insert(0, "Save cannot be committed until all the errors on the form have been resolved.", 1)
                    MessageBox.Show(sbKeepTrack.ToString, "The form has errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Function
        ''' <summary>
        ''' Ends pending edits on the generic method tabs only; dedicated protocol controls are not
        ''' called.
        ''' </summary>
        Protected Overrides Sub EndEdit()
            Try
                For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                    If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl Then
                        DirectCast(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl).EndMethodEdit()
                    End If
                Next

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Sub
        ''' <summary>
        ''' The row being edited is always the sample event given to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
            Get
                Try
                    Return _SampleEventRow
                Catch ex As Exception
                    LogExceptionInFunction(ex)
                End Try
            End Get
        End Property
        Public Overrides Function Delete_Records() As Boolean
        End Function
        ''' <summary>
        ''' Checks for errors first, then saves each page in tab order. It returns True only when
        ''' every page's control reports a successful save, and returns False when errors exist or
        ''' any save fails.
        ''' </summary>
        Public Overrides Function Save_Changes() As Boolean
            Try
                If Not HasErrors() Then

                    ' Handle refresh issue
                    If Not tabMethodTabControl.SelectedTab Is Nothing AndAlso tabMethodTabControl.SelectedTab.Controls.Count = 1 AndAlso TypeOf (tabMethodTabControl.SelectedTab.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                        ' The selected tab's control is paused before the save loop; the Finally
                        ' block starts it again.
                        DirectCast(tabMethodTabControl.SelectedTab.Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Pause()
                    End If
                    For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                        If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                            ' Dedicated and generic controls are both saved here, since the test
                            ' is for the base builder type.
                            If Not DirectCast(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Save_Changes() Then
                                ' Exit Function returns False at the first failed save. Pages
                                ' before it have already been saved, and pages after it are not
                                ' attempted.
                                Exit Function
                            End If
                        End If
                    Next
                    Return True
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex)
            Finally
                ' The Finally block runs on every path, including the one where HasErrors stopped
                ' the save, so the selected control is always started on the way out.
                If Not tabMethodTabControl.SelectedTab Is Nothing AndAlso tabMethodTabControl.SelectedTab.Controls.Count = 1 AndAlso TypeOf (tabMethodTabControl.SelectedTab.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                    DirectCast(tabMethodTabControl.SelectedTab.Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).Start()
                End If
            End Try
        End Function
        ''' <summary>
        ''' True as soon as any page's builder control reports changes; False when none do or when
        ''' there are no pages.
        ''' </summary>
        Public Overrides Function HasChanges() As Boolean
            Try
                For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                    If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl Then
                        If DirectCast(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl).HasChanges() Then
                            Return True
                        End If
                    End If
                Next
                Return False
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Function
        ''' <summary>
        ''' Returns True when the builder may close. Unsaved changes lead to a refusal or to a
        ''' Yes/No/Cancel prompt, depending on access level and focus.
        ''' </summary>
        Public Overrides Function VerifyClose(ByVal _UserAccessLevel As PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl.UserAccessLevel) As Boolean
            Try
                If HasChanges() Then
                    ' A user below full control is refused silently while changes exist and is
                    ' never offered the save prompt.
                    If _UserAccessLevel < PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl.UserAccessLevel.FullControl Then
                        Return False
                    ElseIf Not Me.Focused Then
                        Me.Focus()
                        MsgBox("You must save or cancel changes first")
                        Return False
                    End If
                    ' The prompt names the element type from the base class field
                    ' _ElementTypeName.
                    Select Case MessageBox.Show("Would you like to save changes to this " & _ElementTypeName & "?", "Unsaved Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                        Case DialogResult.Yes
                            If Save_Changes() Then
                                ' After a successful save, the shared AfterSave delegate on the
                                ' base class is invoked; the null-conditional call skips it when
                                ' no delegate is set.
                                PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl.AfterSave?.Invoke()
                                Return True
                            Else
                                Return False
                            End If
                        Case DialogResult.No
                            ' Declining to save undoes edits on the generic method tabs only and
                            ' then allows the close.
                            For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                                If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl Then
                                    DirectCast(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl).UndoEdits()
                                End If
                            Next
                            Return True
                        ' Cancel keeps the builder open with its changes intact.
                        Case DialogResult.Cancel
                            Return False
                    End Select
                Else
                    ' Nothing to save, so closing is allowed at once.
                    Return True
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Function
        ''' <summary>
        ''' Handler added in the constructor for the base class's CancelChanges event. It cancels
        ''' the generic method tabs' changes without asking the user; dedicated protocol controls
        ''' are not called.
        ''' </summary>
        Private Sub OnCancelChanges(ByVal sender As Object)
            Try
                For Each tabpageLoop As TabPage In tabMethodTabControl.TabPages()
                    If Not tabpageLoop Is Nothing AndAlso tabpageLoop.Controls.Count = 1 AndAlso TypeOf (tabpageLoop.Controls(0)) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl Then
                        ' Each generic method control discards its changes without showing its own
                        ' dialog.
                        CType(tabpageLoop.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl).Cancel_Changes_Without_Dialog()
                    End If
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Sub

    End Class
End Namespace
