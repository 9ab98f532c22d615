' Shows a pop-up grid of choices for a combo-style attribute control and reports the row the user
' picks. Setting DataSource or DisplayMember rebinds the grid, formats it for the two known typed
' DataSets and resizes the window to fit. A value given to SelectedValue before Load is kept in
' _SelectedValue and reapplied in Load, which also sets _Loaded so that mouse clicks are honored.
' A single left click on a data cell raises SelectedValueChanged with the chosen ValueMember text
' and closes the window, while key presses are passed back to the owning control.
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
<System.ComponentModel.LookupBindingProperties("DataSource", "DisplayMember", "ValueMember", "SelectedValue")> _
Public Class ComboGridAttributeDropDown

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Try
            WinForms.DebugWindow.AddDebugLine("Opened DropDown")
            ' These three styles make the form paint itself in one double-buffered pass, cutting
            ' flicker when the window is resized and redrawn.
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            With dgvDropDownGrid
                ' Filling the form lets ResizeWindow size the window and have the grid follow it.
                .Dock = DockStyle.Fill
            End With
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub dgvDropDownGrid_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDropDownGrid.MouseUp
        'Use the mouse click progress as to help prevent loss of focus on the combo control from an underlying grid before clicking.
        Try
            ' Clicks before Load are ignored, as are right clicks and double clicks.
            If _Loaded = True And e.Button = MouseButtons.Left And e.Clicks = 1 Then
                ' Header cells report an index of -1, so this accepts only clicks on a data cell
                ' and not on the column or row headers.
                If dgvDropDownGrid.HitTest(e.X, e.Y).ColumnIndex > -1 AndAlso dgvDropDownGrid.HitTest(e.X, e.Y).RowIndex > -1 Then
                    ' SelectedValue is read after the click has selected the row, so the event
                    ' carries that row's ValueMember text.
                    RaiseEvent SelectedValueChanged(Me, Me.SelectedValue)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'This grid handles one click selection in the grid
    Private Sub AttemptFillingTheGrid()
        Try
            ' Called by both the DataSource and DisplayMember setters, so the grid is rebound each
            ' time either one changes.
            dgvDropDownGrid.DataSource = _DataSource
            ' Extra formatting applies only to a DataView whose table belongs to one of the two
            ' typed DataSets; any other source keeps the grid's default columns.
            If TypeOf _DataSource Is DataView Then
                If TypeOf CType(_DataSource, DataView).Table.DataSet Is DataAccessModule.PELTALINDataAccess.PELTALINDataSet Then
                    Utils.DataGridView_Helpers.FormatGrid(dgvDropDownGrid, CType(CType(_DataSource, DataView).Table.DataSet, DataAccessModule.PELTALINDataAccess.PELTALINDataSet), CType(_DataSource, DataView).Table)
                ElseIf TypeOf CType(_DataSource, DataView).Table.DataSet Is DataAccessModule.ProtocolManagerDataAccess.PMDataSet Then
                    Utils.DataGridView_Helpers.FormatGrid(dgvDropDownGrid, CType(CType(_DataSource, DataView).Table.DataSet, DataAccessModule.ProtocolManagerDataAccess.PMDataSet), CType(_DataSource, DataView).Table)
                End If
            End If
            dgvDropDownGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            dgvDropDownGrid.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            dgvDropDownGrid.AutoSize = False
            ResizeWindow()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Event SelectedValueChanged(ByVal sender As ComboGridAttributeDropDown, ByVal NewValue As String)
    ''' <summary>
    ''' The width starts at 3 and adds the preferred width of each visible column, capped at 500:
    ''' columns of 200, 250 and 100 give 203, 453, then 553, which becomes 500.
    ''' </summary>
    Public Sub ResizeWindow()
        Dim WindowWidth As Integer = 3
        Dim buffer As Integer = 15
        Try
            For Each column As DataGridViewColumn In dgvDropDownGrid.Columns
                If column.Visible = True Then
                    WindowWidth += column.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
                End If
                ' The cap is checked after every column, hidden ones included, and the loop stops
                ' as soon as it is reached.
                If WindowWidth > 500 Then
                    WindowWidth = 500
                    Exit For
                End If
            Next

            ' Below 11 rows the height is all row heights plus the header plus 15: five 22-pixel
            ' rows with a 23-pixel header give 110 + 23 + 15 = 148. From 11 rows up the height is
            ' fixed at 255.
            If dgvDropDownGrid.Rows.Count < 11 Then
                'Resize the dropdown so there is no missing space
                Me.Size = New Size(WindowWidth, dgvDropDownGrid.Rows.GetRowsHeight(DataGridViewElementStates.None) + dgvDropDownGrid.ColumnHeadersHeight + buffer)
            Else
                'There are too many rows so keep the dropdown height the same regardless of the row count
                Me.Size = New Size(WindowWidth, 255)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gates the MouseUp handler so selection only happens once the form has loaded.
    ''' </summary>
    Private _Loaded As Boolean = False
    Private Sub ComboGridAttributeDropDown_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set the selected value from the control. This will highlight it in the grid with a selected row
        Try
            ' Rows set before the form loads may not take a selection, so the stored value is
            ' applied again here.
            SelectedValue = _SelectedValue
            _Loaded = True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private _DataSource As Object
    <System.ComponentModel.Category("Data"), System.ComponentModel.Description("Gets or sets the data source for this ComboGrid"), System.ComponentModel.AttributeProvider("System.ComponentModel.IListSource")> _
    Public Property DataSource() As Object
        Get
            Try
                Return _DataSource
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As Object)
            Try
                _DataSource = value
                'Set the data grid view
                AttemptFillingTheGrid()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Private _DisplayMember As String
    <System.ComponentModel.Category("Data"), System.ComponentModel.DefaultValue(""), System.ComponentModel.Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor"), System.ComponentModel.TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), System.ComponentModel.Browsable(True)> _
    Public Property DisplayMember() As String
        'Gets or sets the String that specifies the property of the DataSource to display
        Get
            Try
                Return _DisplayMember
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As String)
            Try
                _DisplayMember = value
                'Set the data grid view
                AttemptFillingTheGrid()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Private _ValueMember As String
    <System.ComponentModel.Category("Data"), System.ComponentModel.DefaultValue(""), System.ComponentModel.Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor"), System.ComponentModel.TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), System.ComponentModel.Browsable(True)> _
    Public Property ValueMember() As String
        'Gets or sets the String that specifies the property of the DataSource to use as the actual value of each item in the ComboBox.
        Get
            Try
                Return _ValueMember
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As String)
            Try
                _ValueMember = value
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Private _SelectedValue As String
    <System.ComponentModel.Category("Data"), System.ComponentModel.Description("Gets or sets the value of the member property specified by the ValueMember property.")> _
    Public Property SelectedValue() As String
        Get
            Try
                ' Anything other than exactly one selected row gives an empty string.
                If dgvDropDownGrid.SelectedRows.Count <> 1 Then
                    Return ""
                End If
                ' A missing ValueMember column makes this throw; the catch logs the error, and the
                ' getter then returns Nothing rather than a value.
                If dgvDropDownGrid.SelectedRows(0).Cells(ValueMember) Is Nothing Then
                    Throw New Exception("Value Member is not present in this dropdown")
                End If
                Return dgvDropDownGrid.SelectedRows(0).Cells(ValueMember).Value.ToString

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As String)
            Try
                Dim row As DataGridViewRow
                ' Every row whose ValueMember cell text equals the value is selected. Other rows
                ' are not deselected.
                For Each row In dgvDropDownGrid.Rows
                    If row.Cells(ValueMember) IsNot Nothing Then
                        If row.Cells(ValueMember).Value.ToString = value Then
                            row.Selected = True
                        End If
                    End If
                Next
                ' The value is kept so that Load can apply it again once the grid can show the
                ' selection.
                _SelectedValue = value
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Private _comboGridAttributeControl As ComboGridAttributeControl
    ''' <summary>
    ''' Links the pop-up to the control that opened it, so that key presses can be forwarded to that
    ''' control.
    ''' </summary>
    Public WriteOnly Property ComboGridAttributeControl() As ComboGridAttributeControl
        Set(ByVal value As ComboGridAttributeControl)
            Try
                _comboGridAttributeControl = value
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Handles KeyUp for both the form and the grid, so typing goes to the owner's auto-complete no
    ''' matter which one has focus.
    ''' </summary>
    Private Sub ComboGridAttributeDropDown_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp, dgvDropDownGrid.KeyUp
        Try
            ' Without an owner set, key presses are ignored.
            If _comboGridAttributeControl IsNot Nothing Then
                _comboGridAttributeControl.AutoCompleteCombo_KeyUp(e)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
