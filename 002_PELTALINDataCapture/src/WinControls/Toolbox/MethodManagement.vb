Imports PELTALIN.ErrorModule

Namespace WinControls.BaseControls
    ''' <summary>
    ''' Toolbox tool "Protocol Management": the protocols and methods of the protocol-manager data
    ''' instance, whose names, descriptions and production/retired flags can be edited and saved
    ''' (UpdateProtocol, UpdateMethod). Users at Reader level or above only view them.
    ''' </summary>
    Public Class MethodManagement
        Inherits UserControl

        ''' <summary>
        ''' Rows cannot be added or deleted in either grid; whether existing rows can be edited is
        ''' decided in the constructor from the user's access level.
        ''' </summary>
        Private dgvProtocols As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private dgvMethods As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private WithEvents btnSave As New Button With {.Text = "Save", .AutoSize = True}
        Private WithEvents btnCancel As New Button With {.Text = "Cancel", .AutoSize = True}

        Public Sub New()
            Dim split As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
            split.Panel1.Controls.Add(dgvProtocols)
            ' The label is added after the filling grid, so docking gives the label the top strip
            ' first and the grid fills what is left instead of running under it.
            split.Panel1.Controls.Add(New Label With {.Text = "Protocols", .Dock = DockStyle.Top, .Font = New Font(Me.Font, FontStyle.Bold)})
            split.Panel2.Controls.Add(dgvMethods)
            split.Panel2.Controls.Add(New Label With {.Text = "Methods", .Dock = DockStyle.Top, .Font = New Font(Me.Font, FontStyle.Bold)})
            Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            pnlButtons.Controls.AddRange(New Control() {btnSave, btnCancel})
            Me.Controls.Add(split)
            ' The button row is added after the split container for the same docking reason, so it
            ' keeps the bottom strip.
            Me.Controls.Add(pnlButtons)
            Try
                ' The grids edit the rows of this data set directly, so Save writes these same
                ' tables and Cancel rolls them back.
                Dim pmDataSet As DataAccessModule.ProtocolManagerDataAccess.PMDataSet = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
                ' The first column name given is also the sort column, so protocols are listed by
                ' name, and methods likewise.
                ShowTable(dgvProtocols, pmDataSet.Protocol, "Protocol_Name", "Protocol_Description", "Protocol_Production", "Protocol_Retired")
                ShowTable(dgvMethods, pmDataSet.Method, "Method_Name", "Method_Description", "Method_UnitSystem", "Method_Production", "Method_Retired")
                ' Roles are compared by value: any level numerically below Reader may edit, while
                ' Reader itself and every higher value get read-only grids and disabled buttons.
                Dim canWrite As Boolean = My.Application.gbl_UserAccessLevel < PELTALINUserRole.Reader
                dgvProtocols.ReadOnly = Not canWrite
                dgvMethods.ReadOnly = Not canWrite
                btnSave.Enabled = canWrite
                btnCancel.Enabled = canWrite
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Binds the grid to the table and shows only the given columns, in that order.
        ''' </summary>
        Private Shared Sub ShowTable(ByVal grid As DataGridView, ByVal table As DataTable, ByVal ParamArray columnNames() As String)
            ' An empty filter keeps every row; CurrentRows hides deleted rows and shows modified
            ' ones with their current values, sorted on the first listed column.
            grid.DataSource = New DataView(table, "", columnNames(0), DataViewRowState.CurrentRows)
            ' The grid makes its columns once it is shown, so they are set up then.
            AddHandler grid.DataBindingComplete, Sub() ShowColumns(grid, columnNames)
        End Sub

        ''' <summary>
        ''' Runs on every DataBindingComplete, so the layout is applied again whenever the grid
        ''' rebinds. Example: Method_UnitSystem, third in the list, is shown third and headed
        ''' UnitSystem; an unlisted column is hidden; a name without an underscore keeps its whole
        ''' text, since IndexOf gives -1 and Substring starts at 0.
        ''' </summary>
        Private Shared Sub ShowColumns(ByVal grid As DataGridView, ByVal columnNames() As String)
            For Each column As DataGridViewColumn In grid.Columns
                column.Visible = Array.IndexOf(columnNames, column.DataPropertyName) >= 0
                If column.Visible Then column.DisplayIndex = Array.IndexOf(columnNames, column.DataPropertyName)
                column.HeaderText = column.DataPropertyName.Substring(column.DataPropertyName.IndexOf("_"c) + 1)
            Next
        End Sub

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            Try
                dgvProtocols.EndEdit()
                dgvMethods.EndEdit()
                ' EndEdit only commits the cell to its DataRowView; EndCurrentEdit on the
                ' binding's manager also ends the row edit, so the last changed row reaches the
                ' table before it is written.
                Me.BindingContext(dgvProtocols.DataSource).EndCurrentEdit()
                Me.BindingContext(dgvMethods.DataSource).EndCurrentEdit()
                Dim pmInstance As DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance
                ' AndAlso writes the methods only after the protocols were written successfully; a
                ' failed protocol update skips the method update and shows the failure message.
                If pmInstance.UpdateProtocol() AndAlso pmInstance.UpdateMethod() Then
                    MsgBox("Protocols and methods saved.", MsgBoxStyle.Information, "Protocol Management")
                Else
                    MsgBox("The changes could not be saved.", MsgBoxStyle.Exclamation, "Protocol Management")
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Try
                Dim pmDataSet As DataAccessModule.ProtocolManagerDataAccess.PMDataSet = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
                ' RejectChanges restores each row to its last accepted values and drops rows added
                ' since, and the grids follow through their DataViews.
                pmDataSet.Protocol.RejectChanges()
                pmDataSet.Method.RejectChanges()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
End Namespace
