' Provides an attribute-entry control that pairs a combo box (txtDisplay) with a separate pop-up
' grid window listing rows of a DataView, so a user can pick or type a value. DataSource,
' DisplayMember and ValueMember configure the list. When a BindingSource is supplied,
' SelectedValue reads and writes the current row's field directly; without one, it falls back to
' the combo box. Keystrokes flow through AutoCompleteCombo_KeyUp, which autocompletes, narrows the
' private _DataView through FilterDropDown and, under limit-to-list, trims characters that match
' nothing. OpenDropDown creates the pop-up and stores it in _DropDown, which every closing path
' disposes and resets to Nothing; text that is not in the list turns the control yellow.
Imports PELTALIN.ClassLibrary.DataControl
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinForms

Namespace WinControls.MethodEntryControls.AttributeControls
<LookupBindingProperties("DataSource", "DisplayMember", "ValueMember", "SelectedValue")> _
Partial Public Class ComboGridAttributeControl
    Inherits AbstractAttributeControl

#Region "Class Params"
    ''' <summary>
    ''' Holds the source exactly as assigned. Several methods cast it straight to DataView, so a
    ''' bound control is expected to receive a DataView.
    ''' </summary>
    Protected _DataSource As Object
    ''' <summary>
    ''' Private view over the same table that the pop-up grid shows. Its RowFilter is rewritten
    ''' while typing, so the assigned view's own filter and sort stay untouched.
    ''' </summary>
    Private _DataView As DataView
    Private _LimitToListDataView As DataView
    Private _DisplayMember As String
    Private _ValueMember As String
    ''' <summary>
    ''' The open pop-up window, or Nothing when it is closed. Toggling, focus handling and key
    ''' handling test it for Nothing to decide whether the list is showing.
    ''' </summary>
    Private _DropDown As ComboGridAttributeDropDown
    Private f_opened As Boolean = False
    Protected _LimitToList As Boolean = False
    ''' <summary>
    ''' Set by OpenDropDownOnOpen so that one focus loss leaves the pop-up open. It is cleared by
    ''' that focus loss or by the next non-empty keystroke under limit-to-list.
    ''' </summary>
    Private _openingonopen As Boolean = False
    Private _copyOf As String
    Public Delegate Sub SelectionChangedDelegate(ByVal sender As Object)
    Public Event SelectionChanged As SelectionChangedDelegate
    ''' <summary>
    ''' Caret position and selection length last applied to the text box. They are saved so focus
    ''' can return with the same autocompleted tail highlighted, e.g. start 2 and length 1 after
    ''' "ab" completes to "abc".
    ''' </summary>
    Protected _TextSelectionStart As Integer = 0
    Protected _TextSelectionLength As Integer = 0
    ''' <summary>
    ''' Window-message and command identifiers compared in WndProc.
    ''' </summary>
    Private Const WM_ACTIVATEAPP = 28
    Private Const SIZE_MINIMIZED As Integer = 61472
    Private Const WM_SYSCOMMAND = 274
    Private Const SC_MINIMIZE As Integer = &HF020&
#End Region

#Region "New"
    ''' <summary>
    ''' Bound constructor: the base class receives the binding source, field, caption and attribute
    ''' metadata, and the combo box becomes the bound control.
    ''' </summary>
    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, _
    ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)

        Try
            'Initialize the control components
            InitializeComponent()

            ' The True argument enables formatting, so the binding converts between the field's
            ' type and the combo box's SelectedValue. Without a BindingSource the control works
            ' unbound, and SelectedValue falls back to the combo box's own state.
            If Not myBindingSource Is Nothing Then
                'Add the Combogrid to the binding source
                Me.txtDisplay.DataBindings.Add(New Binding("SelectedValue", myBindingSource, myFieldName, True))
            End If

            'Define the bound control
            MyBase.BoundControl = Me.txtDisplay

            'Set the attribute's table and GUID
            MyBase._Attribute_Table = myAttribute_table
            ' Together with the table assigned just above, this GUID lets Load and
            ' txtDisplay_Enter find the attribute row and read its limit-to-list flag.
            MyBase._Attribute_GUID = myAttribute_GUID
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Parameterless constructor for unbound or designer use: no binding is added and the caption
    ''' label is hidden, leaving only the combo box and button visible.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Initialize the control components
        InitializeComponent()

        Try
            MyBase.lblAttributeCaption.Visible = False
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Sub
#End Region

#Region "Control Events"
    ''' <summary>
    ''' On load, syncs the shown text with the stored value, flags text that is not in the list and
    ''' applies the attribute's limit-to-list setting.
    ''' </summary>
    Private Sub ComboGridAttributeControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Commits any pending edit on a BindingSource source so that its rows reflect the
            ' latest values before the list lookup below.
            If TypeOf (_DataSource) Is BindingSource Then
                CType(_DataSource, BindingSource).EndEdit()
            End If

            ' Membership is tested before the text is replaced below, so it judges the text the
            ' combo box showed when loading began.
            Dim DoesDropdownHaveValue As Boolean = DoesDropdownContainValue(txtDisplay.Text)
            ' Bound controls show the stored field value as text. LocalSpecies is skipped because
            ' its stored value is a GUID, which the SelectedValue setter turns into the species
            ' symbol instead.
            If Not _BindingSource Is Nothing AndAlso CType(_DataSource, DataView).Table.TableName <> "LocalSpecies" Then
                txtDisplay.Text = Me.SelectedValue
            End If

            ' Yellow marks non-empty text that matches no listed display value, e.g. "Oka" against
            ' {"Oak","Ash"}. Empty text keeps the default colour.
            If Not DoesDropdownHaveValue And Not (String.IsNullOrEmpty(txtDisplay.Text)) Then
                Me.BackColor = Color.Yellow
            Else
                Me.BackColor = SystemColors.Control
            End If

            'Add limitations for Method Attributes
            If TypeOf _Attribute_Table Is MethodAttributeDataTable Then
                ' A set LimitToList flag on the method or sample attribute row turns on
                ' limit-to-list and shows a lock on the button. Only this handler and
                ' txtDisplay_Enter assign the flag, and both only ever set it to True.
                Dim roMethodAttribute As MethodAttributeRow = CType(_Attribute_Table, MethodAttributeDataTable).FindByMethodAtt_GUID(_Attribute_GUID)
                If roMethodAttribute.MethodAtt_LimitToList Then
                    Me.btnDropDown.Image = My.Resources.Lock
                    Me._LimitToList = True
                End If

                'Add limitations for Sample Attributes
            ElseIf TypeOf _Attribute_Table Is SampleAttributeDataTable Then
                Dim roSampleAttribute As SampleAttributeRow = CType(_Attribute_Table, SampleAttributeDataTable).FindBySampleAtt_GUID(_Attribute_GUID)
                If roSampleAttribute.SampleAtt_LimitToList Then
                    Me.btnDropDown.Image = My.Resources.Lock
                    Me._LimitToList = True
                End If
            End If

            ' An empty stored value clears both the text and the index, so no item from the list
            ' stays displayed.
            If String.IsNullOrEmpty(SelectedValue) Then
                txtDisplay.Text = String.Empty
                txtDisplay.SelectedIndex = -1
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub
#End Region

#Region "Dropdown Events"
    ''' <summary>
    ''' Called by the pop-up when a row is picked. It stores the value, closes the window and drops
    ''' the reference so the next open builds a new pop-up, then clears the yellow flag and raises
    ''' SelectionChanged.
    ''' </summary>
    Private Sub DVG_SelectedValueChanged(ByVal sender As ComboGridAttributeDropDown, ByVal NewValue As String)
        Try
            DebugWindow.AddDebugLine("DVG_SelectedValueChanged: " & Me.txtDisplay.Text)
            Me.SelectedValue = NewValue
            sender.Close()
            DebugWindow.AddDebugLine("Does this cause the problem?")
            _DropDown = Nothing

            Me.BackColor = SystemColors.Control
            RaiseEvent SelectionChanged(Me)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces any open pop-up with a new one bound to _DataView, places it below or above the
    ''' control in screen coordinates, shows it, and returns focus to the text box with all text
    ''' selected. FilterResults True keeps _DataView's current typed-prefix filter; False resets the
    ''' filter to the source filter plus the species pick-list filter, showing the whole list.
    ''' </summary>
    Private Sub OpenDropDown(ByVal FilterResults As Boolean)
        Dim X As Integer = 0
        Dim Y As Integer = 0

        Dim CurControl As Control = Me

        Try
            'Close any existing dropdown if it exists
            If Not _DropDown Is Nothing Then
                DebugWindow.AddDebugLine("Closing Dropdown In Show")
                _DropDown.Close()
                _DropDown.Dispose()
                _DropDown = Nothing
            End If

            'Create a dropdown window
            Dim myDropDown As New ComboGridAttributeDropDown
            With myDropDown
                .ComboGridAttributeControl = Me
                'Set the events
                AddHandler myDropDown.SelectedValueChanged, AddressOf DVG_SelectedValueChanged
                ' Focus leaving the pop-up runs the same handler as the control's own LostFocus.
                ' That handler closes the pop-up unless the text box, button or grid holds focus.
                AddHandler myDropDown.LostFocus, AddressOf ComboGridAttributeControl_LostFocus
                If FilterResults Then
                    .DataSource = _DataView
                Else
                    ' With an empty source filter, JoinRowFilter strips the " AND " that the
                    ' species filter starts with, leaving a valid expression. With a source filter
                    ' of "Active = 1", the species condition is appended after it.
                    _DataView.RowFilter = JoinRowFilter(CType(_DataSource, DataView).RowFilter, GetAdditionalSpeciesPickListFilterString())
                    .DataSource = _DataView
                End If
                .ValueMember = ValueMember
                .DisplayMember = DisplayMember
                .SelectedValue = SelectedValue
            End With

            'Figure out the drop down location based on the upper left corner of the control
            Do While Not CurControl.Parent Is Nothing
                ' X and Y add up each ancestor's Location up to, but not including, the form,
                ' giving the control's offset in the form's client area. For example, a control at
                ' (10,5) inside a panel at (100,40) yields (110,45).
                X = X + CurControl.Location.X
                Y = Y + CurControl.Location.Y
                CurControl = CurControl.Parent
                If TypeOf (CurControl) Is Form Then Exit Do
            Loop

            ' The below position is the control's bottom-left corner. The above position puts the
            ' pop-up's bottom-right corner at the control's top-left corner.
            Dim DropDownLocationBelow As Point = Me.FindForm.PointToScreen(New Point(X, Y + Me.Height))
            Dim DropDownLocationAbove As Point = Me.FindForm.PointToScreen(New Point(X - myDropDown.Width, Y - myDropDown.Height))

            Dim DropDownLocationY As Integer
            ' The pop-up moves above only when placing it below would run past the screen bottom
            ' and the above spot still starts inside the screen. Otherwise it stays below.
            If DropDownLocationBelow.Y + myDropDown.Height > My.Computer.Screen.Bounds.Height And DropDownLocationAbove.Y > My.Computer.Screen.Bounds.Top Then
                DropDownLocationY = DropDownLocationAbove.Y
            Else
                DropDownLocationY = DropDownLocationBelow.Y
            End If
            Dim DropDownLocationX As Integer
            If DropDownLocationBelow.X + myDropDown.Width > My.Computer.Screen.Bounds.Width And DropDownLocationAbove.X > My.Computer.Screen.Bounds.Left Then
                ' Adding Me.Width right-aligns the pop-up with the control. For a control at X 500
                ' and width 200 with a pop-up 300 wide, X becomes 500-300+200 = 400, so both right
                ' edges sit at 700.
                DropDownLocationX = DropDownLocationAbove.X + Me.Width
            Else
                DropDownLocationX = DropDownLocationBelow.X
            End If

            'Set the new location
            myDropDown.Location = New Point(DropDownLocationX, DropDownLocationY)
            myDropDown.Show()
            myDropDown.dgvDropDownGrid.ColumnHeadersHeight = 23
            DebugWindow.AddDebugLine("Show Opening Dropdown")

            ' The reference is stored only after Show. Focus then goes back to the text box so
            ' typing continues while the grid is visible.
            _DropDown = myDropDown
            txtDisplay.Focus()
            txtDisplay.SelectAll()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a throwaway view over the source table with the source filter, an exact
    ''' display-member match and the species filter, and reports whether any current row survives.
    ''' It returns False when DisplayMember is unset, and also when an exception is logged, because
    ''' the function then ends with its default value.
    ''' </summary>
    Protected Function DoesDropdownContainValue(ByVal Value As String) As Boolean
        Try
            Dim Dv As DataView
            Dim vwDropList As DataView
            If _DisplayMember Is Nothing Then Return False

            vwDropList = CType(DataSource, DataView)
            If vwDropList.RowFilter = "" Then
                ' Single quotes are doubled for the filter literal, so O'Brien becomes 'O''Brien'.
                ' The species part already begins with " AND ", so it is appended as is.
                Dv = New DataView(vwDropList.Table, _DisplayMember & " = '" & Value.Replace("'", "''") & "'" & GetAdditionalSpeciesPickListFilterString, "", DataViewRowState.CurrentRows)
            Else
                Dv = New DataView(vwDropList.Table, vwDropList.RowFilter & " AND " & _DisplayMember & " = '" & Value.Replace("'", "''") & "'" & GetAdditionalSpeciesPickListFilterString, "", DataViewRowState.CurrentRows)
            End If

            ' While the pop-up is open and focus has drifted away from the text box, button and
            ' grid, focus is returned to the text box with the saved selection. Callers should
            ' therefore expect a focus change as a side effect.
            If Not _DropDown Is Nothing Then
                If Not txtDisplay.Focused AndAlso Not btnDropDown.Focused AndAlso Not _DropDown.dgvDropDownGrid.Focused Then
                    txtDisplay.Focus()
                    txtDisplay.SelectionStart = _TextSelectionStart
                    txtDisplay.SelectionLength = _TextSelectionLength
                End If
            End If

            If Dv.Count >= 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Works like DoesDropdownContainValue but with a prefix match: "Oa" matches "Oak" through LIKE
    ''' 'Oa%'. Limit-to-list key handling uses it to accept partial entries that can still complete.
    ''' </summary>
    Protected Function DoesDropdownStartWithValue(ByVal Value As String) As Boolean
        Try
            Dim Dv As DataView
            Dim vwDropList As DataView
            If _DisplayMember Is Nothing Then Return False

            vwDropList = CType(DataSource, DataView)
            If vwDropList.RowFilter = "" Then
                Dv = New DataView(vwDropList.Table, _DisplayMember & " LIKE '" & Value.Replace("'", "''") & "%' " & GetAdditionalSpeciesPickListFilterString, "", DataViewRowState.CurrentRows)
            Else
                Dv = New DataView(vwDropList.Table, vwDropList.RowFilter & " AND " & _DisplayMember & " LIKE '" & Value.Replace("'", "''") & "%' " & GetAdditionalSpeciesPickListFilterString, "", DataViewRowState.CurrentRows)
            End If

            If Not _DropDown Is Nothing Then
                If Not txtDisplay.Focused AndAlso Not btnDropDown.Focused AndAlso Not _DropDown.dgvDropDownGrid.Focused Then
                    txtDisplay.Focus()
                    txtDisplay.SelectionStart = _TextSelectionStart
                    txtDisplay.SelectionLength = _TextSelectionLength
                End If
            End If

            If Dv.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Narrows _DataView to rows whose display member starts with the typed text and autocompletes
    ''' the text box with the first match. It opens the pop-up when the text box has focus and none
    ''' is open, and keeps the completed tail selected. Filtering runs only when the source is a
    ''' DataView.
    ''' </summary>
    Private Sub FilterDropDown()
        Try
            If TypeOf (_DataSource) Is DataView Then

                If _DisplayMember Is Nothing Then
                    _DataView.RowFilter = JoinRowFilter(CType(_DataSource, DataView).RowFilter, GetAdditionalSpeciesPickListFilterString())
                Else
                    ' Example: with no source filter and typed text "ab", JoinRowFilter drops the
                    ' leading " AND ", leaving "<DisplayMember> LIKE 'ab%' " followed by any
                    ' species filter.
                    _DataView.RowFilter = JoinRowFilter(CType(_DataSource, DataView).RowFilter, " AND " & _DisplayMember & " LIKE '" & txtDisplay.Text.Replace("'", "''") & "%' " & GetAdditionalSpeciesPickListFilterString())
                End If
                DebugWindow.AddDebugLine("RowFilter: " & _DataView.RowFilter)

                ' Row-state filter and sort are copied from the source, so _DataView(0) is the
                ' first match in the same order the source presents.
                _DataView.RowStateFilter = CType(_DataSource, DataView).RowStateFilter
                _DataView.Sort = CType(_DataSource, DataView).Sort

                ' The end of the typed text, taken before the text is replaced, becomes the start
                ' of the autocompleted highlight.
                Dim CurSelectionStart As Integer = txtDisplay.Text.Length

                'Finding The Best Match And Highlighting It
                If _DataView.Count > 0 And Not _DisplayMember Is Nothing AndAlso Not _DataView(0).Row(_DisplayMember) Is Nothing AndAlso CurSelectionStart > 0 Then
                    DebugWindow.AddDebugLine("Entered IF, Text: " & Me.txtDisplay.Text & "DataRow:" & _DataView(0).Row(_DisplayMember).ToString)
                    ' Example: typed "ab" (length 2) and a first row of "abc" give text "abc" with
                    ' selection start 2 and length 1, so the next keystroke overwrites only the
                    ' completed "c". Nothing is completed when the text was empty.
                    txtDisplay.Text = _DataView(0).Row(_DisplayMember).ToString
                    txtDisplay.SelectionStart = CurSelectionStart
                    _TextSelectionStart = txtDisplay.SelectionStart
                    txtDisplay.SelectionLength = txtDisplay.Text.Length - CurSelectionStart
                    _TextSelectionLength = txtDisplay.SelectionLength
                End If

                'Open DropDown If It Hasnt Already Been Opened
                If _DropDown Is Nothing And txtDisplay.Focused Then OpenDropDown(True)

                'Set Selection Start And Length
                If _DataView.Count > 0 Then
                    ' The selection is reapplied after OpenDropDown, because OpenDropDown ends
                    ' with SelectAll, which would otherwise highlight the whole text.
                    DebugWindow.AddDebugLine("Entered IF 2: " & CurSelectionStart)
                    txtDisplay.SelectionStart = CurSelectionStart
                    _TextSelectionStart = txtDisplay.SelectionStart
                    txtDisplay.SelectionLength = txtDisplay.Text.Length - CurSelectionStart
                    _TextSelectionLength = txtDisplay.SelectionLength
                End If

            Else
                'Open DropDown If It Hasnt Already Been Opened
                If _DropDown Is Nothing And txtDisplay.Focused Then OpenDropDown(True)

            End If

            'Handle Cursor Focus Scenarios
            If Not _DropDown Is Nothing And txtDisplay.Focused Then
                _DropDown.ResizeWindow()
                If Not txtDisplay.Focused Then
                    txtDisplay.Focus()
                    txtDisplay.SelectionStart = _TextSelectionStart
                    txtDisplay.SelectionLength = _TextSelectionLength
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Appends AdditionalFilter to BaseFilter; a leading " AND " is dropped when BaseFilter is empty.
    ''' </summary>
    Private Function JoinRowFilter(ByVal BaseFilter As String, ByVal AdditionalFilter As String) As String
        ' Example: ("", " AND X = 1") gives "X = 1", and ("A = 2", " AND X = 1") gives "A = 2 AND
        ' X = 1". An AdditionalFilter of Nothing concatenates as empty text.
        Dim strFilter As String = BaseFilter & AdditionalFilter
        If String.IsNullOrEmpty(BaseFilter) AndAlso strFilter.StartsWith(" AND ") Then strFilter = strFilter.Substring(5)
        Return strFilter
    End Function
    ''' <summary>
    ''' Returns the extra filter that restricts a LocalSpecies list to the species in the pick list
    ''' chosen by an enclosing control, as text beginning with " AND ". It returns "" when no pick
    ''' list applies, and Nothing when the table is not LocalSpecies or no ancestor implements the
    ''' interface; VB concatenation treats Nothing as empty text.
    ''' </summary>
    Private Function GetAdditionalSpeciesPickListFilterString() As String
        Try
            ' Requires _DataView to be set by DataSource first. Otherwise the exception is logged
            ' and Nothing is returned.
            If TypeOf (_DataView.Table) Is LocalSpeciesDataTable Then
                Dim myControl As Control
                myControl = Me
                ' The walk starts at this control and climbs parents; the first control
                ' implementing the interface decides the result. The topmost control, which has no
                ' parent, is never tested.
                Do Until myControl.Parent Is Nothing
                    If TypeOf myControl Is ComboGridAttributeSpeciesPickListInterface Then
                        Dim mySpeciesPicklistInterface As ComboGridAttributeSpeciesPickListInterface = myControl
                        Dim myPickList As PickListItem = mySpeciesPicklistInterface.GetSpeciesPicklistControl
                        If Not myPickList Is Nothing Then
                            'Add the list of key values
                            Dim GuidList As New List(Of Guid)


                            ' An empty pick-list GUID means no restriction, so no extra condition
                            ' is added.
                            If myPickList.PickListGuid = Guid.Empty Then
                                Return ""
                            End If
                            Dim roSpeciesPickList As SpeciesPickListRow = _
                            CType(CType(_DataSource, DataView).Table.DataSet.Tables("SpeciesPickList"), SpeciesPickListDataTable).FindBySpeciesPickList_GUID(myPickList.PickListGuid)
                            ' Collects the GUID of every LocalSpecies row linked to the pick list
                            ' through the join table, then turns them into a single condition on
                            ' LocalSpecies_GUID.
                            For Each roSpeciesPickListJoin As MM_LocalSpecies_SpeciesPickListRow In roSpeciesPickList.GetMM_LocalSpecies_SpeciesPickListRows
                                GuidList.Add(roSpeciesPickListJoin.MM_LocalSpecies_GUID)
                            Next

                            Return " AND " & DataViewTools.GetFilterStringByGuids("LocalSpecies_GUID", GuidList, False)
                        Else
                            Return ""
                        End If
                    End If
                    myControl = myControl.Parent
                Loop
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region

#Region "Text Box Events"
    ''' <summary>
    ''' Key-up events from the text box, the button and the control itself all feed the same
    ''' autocomplete logic against txtDisplay, so keys pressed while the button has focus still edit
    ''' the text.
    ''' </summary>
    Private Sub txtDisplay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp, btnDropDown.KeyUp, MyBase.KeyUp
        Try
            AutoCompleteCombo_KeyUp(txtDisplay, e)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' The pop-up is a separate window, not one of this control's children, so it is closed and
    ''' disposed here to keep it from outliving the control.
    ''' </summary>
    Private Sub ComboGridAttributeControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not _DropDown Is Nothing Then
            DebugWindow.AddDebugLine("Control Closed ItSelf")
            _DropDown.Close()
            _DropDown.Dispose()
            _DropDown = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Before focus leaves, converts the typed text into a stored value: an exact list match stores
    ''' that row's ValueMember, unmatched text is stored as is, and under limit-to-list unmatched
    ''' text blocks leaving.
    ''' </summary>
    Private Sub txtDisplay_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDisplay.Validating
        If Not txtDisplay.Text = Me.SelectedValue Then
            If txtDisplay.FindStringExact(txtDisplay.Text) > -1 Then
                Dim myString As String = String.Copy(txtDisplay.Text)
                Dim mySelection As Integer = txtDisplay.SelectedIndex
                ' Example: text "Oak" on a row whose ValueMember is 7 stores "7".
                Me.SelectedValue = CType(Me.txtDisplay.Items(Me.txtDisplay.FindStringExact(txtDisplay.Text)), DataRowView)(_ValueMember).ToString
                txtDisplay.SelectedIndex = -1 'This Resets The SelectedIndex Without Setting The DisplayText Field
                txtDisplay.Text = "" 'This Resets The SelectedIndex Without Setting The DisplayText Field
                txtDisplay.Text = myString 'Puts The Intended Text Back Into The DisplayText Field
                txtDisplay.SelectedIndex = mySelection 'Puts The Intended SelectedIndex Back In The Game
            Else
                ' Under limit-to-list, unmatched text cancels validation so focus stays here with
                ' all text selected. Otherwise the free text itself becomes the value.
                If _LimitToList Then
                    e.Cancel = True
                    txtDisplay.Select(0, txtDisplay.Text.Length)
                Else
                    Me.SelectedValue = txtDisplay.Text
                End If
            End If
        Else
            ' When the text already equals the value, only the display is redone, using the same
            ' reset-and-restore sequence as the matched case.
            Dim myString As String = String.Copy(Me.SelectedValue)
            Dim mySelection As Integer = txtDisplay.SelectedIndex
            txtDisplay.SelectedIndex = -1 'This Resets The SelectedIndex Without Setting The DisplayText Field
            txtDisplay.Text = "" 'This Resets The SelectedIndex Without Setting The DisplayText Field
            txtDisplay.Text = myString 'Puts The Intended Text Back Into The DisplayText Field
            txtDisplay.SelectedIndex = mySelection 'Puts The Intended SelectedIndex Back In The Game
        End If
    End Sub
    ''' <summary>
    ''' Closes the pop-up if it is open and opens it otherwise. FilterResults only matters when
    ''' opening.
    ''' </summary>
    Private Sub ToggleDropDown(ByVal FilterResults As Boolean)
        Try
            If Not _DropDown Is Nothing Then
                CloseDropDown()
            Else
                OpenDropDown(FilterResults)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' The button opens the pop-up with the full list, because False resets _DataView's filter to
    ''' the source filter plus the species filter.
    ''' </summary>
    Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
        Try
            DebugWindow.AddDebugLine("btnDropDown_Click Text: " & txtDisplay.Text)
            ToggleDropDown(False)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' On entering the text box, ensures a bound row exists, reapplies the attribute's
    ''' limit-to-list flag, and opens the full list.
    ''' </summary>
    Private Sub txtDisplay_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.Enter
        Try
            DebugWindow.AddDebugLine("Enter Text: " & txtDisplay.Text)

            If Not _BindingSource Is Nothing Then
                DebugWindow.AddDebugLine("Enter Text: " & txtDisplay.Text)
                ' An empty binding source gets a new row first, so later SelectedValue writes have
                ' a current row to update. EndEdit commits that row.
                If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then _BindingSource.AddNew()
                _BindingSource.EndEdit()
            End If

            'Add limitations for Method Attributes
            If TypeOf _Attribute_Table Is MethodAttributeDataTable Then
                Dim roMethodAttribute As MethodAttributeRow = CType(_Attribute_Table, MethodAttributeDataTable).FindByMethodAtt_GUID(_Attribute_GUID)
                If roMethodAttribute.MethodAtt_LimitToList Then
                    Me.btnDropDown.Image = My.Resources.Lock
                    Me._LimitToList = True
                End If

                'Add limitations for Sample Attributes
            ElseIf TypeOf _Attribute_Table Is SampleAttributeDataTable Then
                Dim roSampleAttribute As SampleAttributeRow = CType(_Attribute_Table, SampleAttributeDataTable).FindBySampleAtt_GUID(_Attribute_GUID)
                If roSampleAttribute.SampleAtt_LimitToList Then
                    Me.btnDropDown.Image = My.Resources.Lock
                    Me._LimitToList = True
                End If
            End If

            ' Entering the text box always opens the unfiltered list, closing and replacing any
            ' pop-up already open.
            OpenDropDown(False)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Moves focus to the enclosing panel, or to the parent's parent when that is a panel, then
    ''' closes and disposes the pop-up.
    ''' </summary>
    Public Sub CloseDropDown()
        Try
            If Not _DropDown Is Nothing Then
                If TypeOf (Me.Parent) Is Panel Then
                    Me.Parent.Select()
                ElseIf TypeOf (Me.Parent.Parent) Is Panel Then
                    Me.Parent.Parent.Select()
                End If
                ' Checked again because selecting the panel takes focus from the text box. The
                ' text box's LostFocus handler may already have closed the pop-up and cleared the
                ' reference.
                If Not _DropDown Is Nothing Then
                    DebugWindow.AddDebugLine("DropDown Toggled Closed")
                    _DropDown.Close()
                    _DropDown.Dispose()
                    _DropDown = Nothing
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "Control Properties"
    'DataSource
    <Category("Data")> _
    <Description("Gets or sets the data source for this ComboGrid")> _
    <AttributeProvider("System.ComponentModel.IListSource")> _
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
                ' For a DataView source, the private copy shares the table, filter and sort but is
                ' a separate view, so filtering while typing leaves the assigned view unchanged.
                ' The combo box binds to the assigned view itself.
                _DataSource = value
                If TypeOf (_DataSource) Is DataTable Then
                    _DataView = New DataView(CType(_DataSource, DataTable))
                ElseIf TypeOf (_DataSource) Is DataView Then
                    _DataView = New DataView
                    ' The table must be assigned before the species filter is computed, because
                    ' GetAdditionalSpeciesPickListFilterString inspects _DataView.Table.
                    _DataView.Table = CType(_DataSource, DataView).Table
                    _DataView.RowFilter = JoinRowFilter(CType(_DataSource, DataView).RowFilter, GetAdditionalSpeciesPickListFilterString())
                    _DataView.Sort = CType(_DataSource, DataView).Sort
                    Me.txtDisplay.DataSource = _DataSource
                End If
                ' Any new source clears the text and index, so no item from the previous list
                ' stays shown.
                Me.txtDisplay.Text = String.Empty
                Me.txtDisplay.SelectedIndex = -1

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    'DisplayMember
    <Browsable(True)> _
    <Category("Data")> _
    <DefaultValue("")> _
    <Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, " & _
        "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor")> _
    <TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design, " & _
        "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> _
    Public Property DisplayMember() As String
        Get
            Try
                Return _DisplayMember
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As String)
            Try
                ' The display member also names the column in every filter expression built by the
                ' lookup and filtering methods. While it is Nothing, the lookups report no match.
                _DisplayMember = value
                Me.txtDisplay.DisplayMember = value
                Me.txtDisplay.Text = String.Empty
                Me.txtDisplay.SelectedIndex = -1

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    'ValueMember
    <Browsable(True)> _
    <Category("Data")> _
    <DefaultValue("")> _
    <Editor("System.Windows.Forms.Design.DataMemberFieldEditor, System.Design, " & _
        "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", "System.Drawing.Design.UITypeEditor")> _
    <TypeConverter("System.Windows.Forms.Design.DataMemberFieldConverter, System.Design, " & _
        "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> _
    Public Property ValueMember() As String
        Get
            Try
                Return _ValueMember
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal value As String)
            Try
                ' The value member is the column read from a matched DataRowView in
                ' txtDisplay_Validating and the SelectedValue getter.
                _ValueMember = value
                Me.txtDisplay.ValueMember = value
                Me.txtDisplay.Text = String.Empty
                Me.txtDisplay.SelectedIndex = -1

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    'SelectedValue
    <Category("Data")> _
    <Description("Gets or sets the value of the member property specified by the ValueMember property.")> _
    Public Property SelectedValue() As String
        Get
            ' Bound: returns the current row's field as text. Unbound: returns the combo box's
            ' SelectedValue; failing that, the ValueMember of the item whose text matches exactly;
            ' failing that, the raw text.
            Try
                Dim strValue As String
                If Not _BindingSource Is Nothing AndAlso Not _BindingSource.Current Is Nothing Then
                    strValue = CType(_BindingSource.Current, DataRowView).Row(_FieldName).ToString
                Else
                    If txtDisplay.SelectedValue Is Nothing OrElse txtDisplay.SelectedValue.ToString = String.Empty Then
                        If Not txtDisplay.FindStringExact(txtDisplay.Text) < 0 Then
                            strValue = CType(txtDisplay.Items(txtDisplay.FindStringExact(txtDisplay.Text)), DataRowView)(_ValueMember).ToString
                        Else
                            strValue = txtDisplay.Text
                        End If
                    Else
                        strValue = txtDisplay.SelectedValue.ToString
                    End If
                End If
                ' The getter has a side effect: an empty value clears the text and index.
                If String.IsNullOrEmpty(strValue) Then
                    txtDisplay.Text = String.Empty
                    txtDisplay.SelectedIndex = -1
                End If

                ' Under limit-to-list, text that is not in the list reports an empty value even if
                ' the field holds something, e.g. text "Oax" returns "".
                If txtDisplay.Text.Length > 0 AndAlso _LimitToList AndAlso Not DoesDropdownContainValue(txtDisplay.Text) Then
                    Return String.Empty
                End If
                Return strValue
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get

        Set(ByVal value As String)
            ' Writes the value to the bound row or to the combo box, and keeps the displayed text
            ' consistent with it.
            Try
                'If value is empty then clear out the box's text
                If String.IsNullOrEmpty(value) Then
                    txtDisplay.Text = String.Empty
                    txtDisplay.SelectedIndex = -1
                End If

                ' Bound: an empty value writes DBNull to the field. If the row rejects a non-empty
                ' value, for instance because it cannot be converted to the column type, the value
                ' is treated as "" and the species lookup below is skipped.
                If Not _BindingSource Is Nothing AndAlso Not _BindingSource.Current Is Nothing Then
                    Dim SelectionStart As Integer = txtDisplay.SelectionStart
                    Dim SelectionLength As Integer = txtDisplay.SelectionLength
                    'If value is empty, clear out the binding fields
                    If String.IsNullOrEmpty(value) Then
                        CType(_BindingSource.Current, DataRowView).Row(_FieldName) = DBNull.Value
                        CType(_BindingSource.Current, DataRowView).Row(_FieldName) = DBNull.Value
                        txtDisplay.Text = String.Empty
                        txtDisplay.SelectedIndex = -1
                    Else
                        'The Species case is handled with the structure below
                        Try
                            CType(_BindingSource.Current, DataRowView).Row(_FieldName) = value
                            CType(_BindingSource.Current, DataRowView).Row(_FieldName) = value
                        Catch ex As Exception
                            value = ""
                        End Try
                    End If
                    ' For LocalSpecies the value is a GUID string and the text shows that species'
                    ' symbol. An unknown GUID clears the text, and text that is not a GUID throws,
                    ' which the outer handler logs.
                    If CType(_DataSource, DataView).Table.TableName = "LocalSpecies" AndAlso Not String.IsNullOrEmpty(value) Then
                        Dim roLocalSpecies As LocalSpeciesRow = CType(CType(_DataSource, DataView).Table, LocalSpeciesDataTable).FindByLocalSpecies_GUID(New Guid(value))
                        If Not roLocalSpecies Is Nothing Then
                            txtDisplay.Text = roLocalSpecies.LocalSpecies_Symbol
                        Else
                            txtDisplay.Text = String.Empty
                            txtDisplay.SelectedIndex = -1
                        End If
                    End If
                    ' The selection is restored because the text writes above move the caret. The
                    ' combo box's binding and the BindingSource then both commit, so the row keeps
                    ' the new value.
                    txtDisplay.SelectionStart = SelectionStart
                    txtDisplay.SelectionLength = SelectionLength
                    txtDisplay.DataBindings("SelectedValue").BindingManagerBase.EndCurrentEdit()
                    _BindingSource.EndEdit()
                Else
                    'This is the unbound case
                    txtDisplay.SelectedValue = value
                    txtDisplay.SelectedValue = value

                    ' Unbound: if no item carries this value, the combo box has no SelectedValue,
                    ' so the value is shown as free text, e.g. "Oak2".
                    If txtDisplay.SelectedValue Is Nothing OrElse txtDisplay.SelectedValue.ToString = String.Empty Then
                        If String.IsNullOrEmpty(value) Then
                            txtDisplay.Text = String.Empty
                            txtDisplay.SelectedIndex = -1
                        Else
                            txtDisplay.Text = value
                        End If
                    End If
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Exposes the inner combo box to callers.
    ''' </summary>
    Public ReadOnly Property ComboBoxControl() As ComboBox
        Get
            Try
                Return Me.txtDisplay
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property
#End Region

#Region "Auto Complete"
    ''' <summary>
    ''' Overload for outside callers; it always acts on this control's own combo box.
    ''' </summary>
    Public Sub AutoCompleteCombo_KeyUp(ByVal e As KeyEventArgs)
        AutoCompleteCombo_KeyUp(txtDisplay, e)
    End Sub
    ''' <summary>
    ''' Handles one released key for autocomplete. Free entry stores the text as the value on every
    ''' key and flags text that is not in the list. Limit-to-list completes only toward matching
    ''' rows, filters the open pop-up, and trims characters that match nothing. Most paths raise
    ''' SelectionChanged.
    ''' </summary>
    Public Sub AutoCompleteCombo_KeyUp(ByVal cbo As System.Windows.Forms.ComboBox, ByVal e As KeyEventArgs)
        Dim strText As String, intIndex As Integer = -1
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right 'Ignore these keystrokes

            Case Keys.Up, Keys.Down
                ' With free entry, arrow keys that change the combo box's selection are mirrored
                ' into the open pop-up.
                If Not _DropDown Is Nothing AndAlso Not cbo.SelectedValue Is Nothing AndAlso Not _LimitToList Then
                    _DropDown.SelectedValue = cbo.SelectedValue.ToString
                End If

            Case Keys.Shift, Keys.ShiftKey 'Ignore these keystrokes
            Case Else
                Dim objItem As Object
                Dim strItemText As String
                Dim strRemainder As String
                ' The key name is normalised so Keys.A gives "A" and Keys.NumPad5 gives "5". A
                ' one-character result marks a printable key, while names such as "Back" stay
                ' longer.
                Dim myText As String = e.KeyCode.ToString.Replace("NumPad", String.Empty)
                ' When the key arrived while the button or the control itself had focus, the text
                ' box never received the character. It is inserted here, replacing the saved
                ' selection or appended when the caret sat at the end.
                If Not cbo.Focused Then
                    cbo.Focus()
                    cbo.SelectionStart = _TextSelectionStart
                    cbo.SelectionLength = _TextSelectionLength
                    If myText.Length = 1 Then
                        If cbo.SelectionLength > 0 Then
                            cbo.SelectedText = myText
                        ElseIf cbo.SelectionStart = cbo.Text.Length Then
                            cbo.Text = cbo.Text & myText
                        End If
                        cbo.SelectionStart = cbo.Text.Length
                        _TextSelectionStart = cbo.SelectionStart
                        cbo.SelectionLength = 0
                        _TextSelectionLength = 0
                        RaiseEvent SelectionChanged(Me)

                    End If
                End If
                ' A one-character key is processed only when the text now ends with that
                ' character, ignoring case. For example, "k" after "Oa" giving "Oak" passes, but a
                ' key typed mid-text exits.
                If myText.Length = 1 AndAlso Not Microsoft.VisualBasic.Right(cbo.Text, 1).ToUpper = myText.ToUpper Then Exit Sub

                ' Free entry: the text becomes the value on every keystroke. The control turns
                ' yellow when the text is non-empty and matches no list entry exactly.
                If Not _LimitToList Then
                    Me.SelectedValue = cbo.Text
                    If Not DoesDropdownContainValue(cbo.Text) AndAlso Not String.IsNullOrEmpty(cbo.Text) Then
                        Me.BackColor = Color.Yellow
                    Else
                        Me.BackColor = SystemColors.Control
                        cbo.SelectionStart = cbo.Text.Length
                        _TextSelectionStart = cbo.SelectionStart
                    End If

                    RaiseEvent SelectionChanged(Me)
                Else
                    ' Under limit-to-list, empty text clears the stored value.
                    If cbo.Text = String.Empty Then
                        Me.SelectedValue = cbo.Text
                        RaiseEvent SelectionChanged(Me)
                    Else
                        'Find The Wanted Index
                        strText = cbo.Text
                        ' FindString finds the first combo item whose text starts with the typed
                        ' text. Under limit-to-list the filtered view must also contain a row with
                        ' that prefix.
                        intIndex = cbo.FindString(strText)
                        If intIndex >= 0 AndAlso (Not _LimitToList OrElse (_LimitToList AndAlso DoesDropdownStartWithValue(strText))) Then
                            If Not _DropDown Is Nothing AndAlso _LimitToList Then
                                If Not e.KeyCode = Keys.Tab Then
                                    ' Tab is skipped so that moving to the next field does not
                                    ' refilter the list.
                                    FilterDropDown()
                                End If
                            End If
                            If Not e.KeyCode = Keys.Back Then
                                If Not _LimitToList Then
                                    'Get The List Item Text
                                    objItem = cbo.Items.Item(intIndex)
                                    strItemText = cbo.GetItemText(objItem)

                                    'Put The New Text In The DisplayText Field
                                    strRemainder = strItemText.Substring(strText.Length)
                                    cbo.Text = strText & strRemainder

                                    'Ensure The End Is Selected
                                    cbo.SelectionStart = strText.Length
                                    _TextSelectionStart = cbo.SelectionStart
                                    cbo.SelectionLength = strRemainder.Length
                                    _TextSelectionLength = cbo.SelectionLength
                                End If

                                Me.BackColor = SystemColors.Control
                                RaiseEvent SelectionChanged(Me)
                            Else
                                ' Backspace keeps exactly what remains, with no completion, and
                                ' puts the caret at the end.
                                cbo.Text = strText
                                cbo.SelectionStart = strText.Length
                                _TextSelectionStart = cbo.SelectionStart
                                Exit Select
                            End If

                        Else 'No Match Was Found - Remove The Last Character

                            If Not _LimitToList Then
                                If Not DoesDropdownContainValue(cbo.Text) AndAlso Not String.IsNullOrEmpty(cbo.Text) Then
                                    Me.BackColor = Color.Yellow
                                Else
                                    Me.BackColor = SystemColors.Control
                                End If

                                RaiseEvent SelectionChanged(Me)
                            Else
                                ' Example: for list {"Oak","Ash"}, typed "Oax" has no prefix
                                ' match, so it becomes "Oa" and the system beeps.
                                If Not DoesDropdownContainValue(cbo.Text) Then
                                    If cbo.Text.Length >= 1 Then
                                        cbo.Text = cbo.Text.Remove(cbo.Text.Length - 1, 1) 'Removing The Last Character
                                        cbo.SelectionStart = cbo.Text.Length
                                        _TextSelectionStart = cbo.SelectionStart
                                    End If
                                    Beep()
                                End If
                            End If
                        End If

                        ' Raised after every non-empty limit-to-list keystroke, including one
                        ' whose character was just trimmed.
                        RaiseEvent SelectionChanged(Me)

                        ' Any such keystroke cancels the pending keep-open request from
                        ' OpenDropDownOnOpen.
                        If Me._openingonopen Then Me._openingonopen = False

                        ' Final sync: focus returns with the saved selection, then the saved
                        ' values are refreshed from the text box.
                        If Not cbo.Focused Then
                            cbo.Focus()
                            cbo.SelectionStart = _TextSelectionStart
                            cbo.SelectionLength = _TextSelectionLength
                        End If
                        _TextSelectionStart = cbo.SelectionStart
                        _TextSelectionLength = cbo.SelectionLength
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns the position, in the LocalSpecies table's Rows collection, of the first species
    ''' whose symbol starts with txt, ignoring case. View filter and sort are not applied. It
    ''' returns -1 when nothing matches, when the pop-up's first child is not a grid, or when that
    ''' grid does not show a LocalSpecies view; with no pop-up open, the exception is logged and -1
    ''' is returned.
    ''' </summary>
    Private Function FindInDropDown(ByVal txt As String) As Integer
        Try
            If TypeOf _DropDown.Controls(0) Is DataGridView Then
                Dim dgv As DataGridView = _DropDown.Controls(0)
                If TypeOf (dgv.DataSource) Is DataView Then
                    Dim dv As DataView = CType(dgv.DataSource, DataView)
                    If TypeOf (dv.Table) Is PELTALINDataSet.LocalSpeciesDataTable Then
                        Dim Counter As Integer = 0
                        For Each row As PELTALINDataSet.LocalSpeciesRow In CType(dv.Table, PELTALINDataSet.LocalSpeciesDataTable).Rows
                            If row.LocalSpecies_Symbol.ToUpper.StartsWith(txt.ToUpper) Then Return Counter
                            Counter = Counter + 1
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return -1
    End Function
#End Region

#Region "Special Methods"
    ''' <summary>
    ''' Asks the control to keep the pop-up open through the next focus loss; the flag is read by
    ''' the LostFocus handler.
    ''' </summary>
    Public Sub OpenDropDownOnOpen()
        Try
            Me._openingonopen = True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the pop-up once focus is on none of the text box, button or grid. When a keep-open
    ''' request is pending, that single loss only clears the request.
    ''' </summary>
    Private Sub ComboGridAttributeControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus, txtDisplay.LostFocus, btnDropDown.LostFocus
        Try
            If Not txtDisplay.Focused AndAlso Not btnDropDown.Focused Then
                If Not _DropDown Is Nothing AndAlso Not _DropDown.dgvDropDownGrid.Focused Then
                    If Not Me._openingonopen Then
                        DebugWindow.AddDebugLine("Control Lost Focus")
                        _DropDown.Close()
                        _DropDown.Dispose()
                        _DropDown = Nothing
                    Else
                        Me._openingonopen = False
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    <System.Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            ' The low four bits of WParam are masked off before the command is compared, because
            ' the system uses them internally for WM_SYSCOMMAND.
            Case WM_SYSCOMMAND : Dim intV As Integer = m.WParam.ToInt32 And &HFFF0
                Select Case intV
                    ' Minimizing only hides the pop-up; it is not disposed here.
                    Case SC_MINIMIZE : _DropDown.Hide()
                    Case WM_ACTIVATEAPP
                        _DropDown.Close()
                        _DropDown.Dispose()
                        _DropDown = Nothing
                End Select
        End Select 'Ignore all other messages.
        MyBase.WndProc(m)

    End Sub
    ''' <summary>
    ''' Writes a trace line naming what holds focus, testing in order the text box, button, pop-up,
    ''' this control and its parent, and reports only the first that matches.
    ''' </summary>
    Public Sub LogWhetherTextboxHasFocus(ByVal functionName As String)
        If txtDisplay.Focused Then
            LogPerformanceTrace("Checking:   Textbox has focus (" & functionName & ")")
        ElseIf btnDropDown.Focused Then
            LogPerformanceTrace("Checking:   Button has focus (" & functionName & ")")
        ElseIf Not _DropDown Is Nothing AndAlso _DropDown.Focused Then
            LogPerformanceTrace("Checking:   Grid has focus (" & functionName & ")")
        ElseIf Me.Focused Then
            LogPerformanceTrace("Checking:   Control has focus (" & functionName & ")")
        ElseIf Not Me.Parent Is Nothing AndAlso Me.Parent.Focused Then
            LogPerformanceTrace("Checking:   Parent has focus (" & functionName & ")")
        Else
            LogPerformanceTrace("Checking:   Nothing has focus (" & functionName & ")")
        End If
    End Sub

    ''' <summary>
    ''' A click that leaves no selection in non-empty text selects it all, so the next key replaces
    ''' it. The resulting selection is saved for later focus restores.
    ''' </summary>
    Private Sub txtDisplay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDisplay.MouseUp
        Try
            If txtDisplay.SelectionLength = 0 AndAlso txtDisplay.Text.Length > 0 Then txtDisplay.SelectAll()
            _TextSelectionStart = txtDisplay.SelectionStart
            _TextSelectionLength = txtDisplay.SelectionLength
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
