' Provides a base user control for a single attribute entry. It holds a BindingSource, a field
' name, an attribute GUID and an attribute DataTable, and shows a caption label. When the control
' sits in one panel of a SplitContainer, the caption label moves to the other panel so the caption
' and the entry face each other; otherwise the label stays inside the control. Assigning
' BoundControl hooks that control's Leave event to EndEdit, which commits the pending edit to the
' binding source. Losing its parent makes the control dispose itself, and disposal also disposes
' the caption label wherever it now lives.
Imports DataAccessModules
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class AbstractAttributeControl

  ''' <summary>
  ''' The member names match the only two table names AttributeType accepts.
  ''' </summary>
  Enum AttributeTable
    MethodAttribute
    SampleAttribute
  End Enum

#Region " Local Variables "
  ''' <summary>
  ''' EndEdit commits this source, so it must be set before the bound control can lose focus.
  ''' </summary>
  Protected _BindingSource As BindingSource
  Protected _FieldName As String
  Protected _Attribute_GUID As System.Guid
  Protected _Attribute_Table As DataTable
  ''' <summary>
  ''' Assigned only through BoundControl, which also wires its Leave event.
  ''' </summary>
  Private _BoundControl As Control
#End Region

#Region " Constructors "
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
  ' This new takes in the five values that an AttributeEntry 
  Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, _
           ByVal myAttribute_GUID As System.Guid, ByVal myAttribute_Table As DataTable)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Try
      _BindingSource = myBindingSource
      _FieldName = myFieldName
      _Attribute_GUID = myAttribute_GUID
      _Attribute_Table = myAttribute_Table
      ' A caption of "Volume" is shown as "Volume:".
      lblAttributeCaption.Text = myCaption & ":"

    Catch ex As Exception
      ' Errors are logged and swallowed, so the constructor still returns a control even if a step
      ' failed.
      ex.LogExceptionInFunction()
    End Try
  End Sub
#End Region

  ' Based on the location of the the labels should be arranged
  Private Sub AbstractAttributeControl_ParentChanged( _
  ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
    ' The label goes to the opposite panel: a control in Panel1 puts its caption in Panel2, and a
    ' control in Panel2 puts it in Panel1.
    If TypeOf Me.Parent Is SplitterPanel Then
      Dim MySplitContainer As SplitContainer
      ' The grandparent is cast on the assumption that a SplitterPanel always sits inside a
      ' SplitContainer.
      MySplitContainer = CType(Parent.Parent, SplitContainer)
      If MySplitContainer.Panel1.Equals(Me.Parent) Then
        Me.Controls.Remove(lblAttributeCaption)
        MySplitContainer.Panel2.Controls.Add(lblAttributeCaption)
      Else
        Me.Controls.Remove(lblAttributeCaption)
        MySplitContainer.Panel1.Controls.Add(lblAttributeCaption)
      End If
      ' The label copies this control's Dock and Height so it lines up with the entry across the
      ' splitter.
      lblAttributeCaption.Dock = Me.Dock
      lblAttributeCaption.Height = Me.Height
    Else
      ' The check keeps the label from being added twice when the parent changes more than once.
      If Not Me.Controls.Contains(lblAttributeCaption) Then
        Me.Controls.Add(lblAttributeCaption)
      End If
      ' Sending the label to the back of the z-order makes it take its docked edge before the
      ' other children are laid out.
      lblAttributeCaption.SendToBack()
    End If

    ' Possible Overriden by Child Classes
    ' But not when the column is in a datagrid.
    If Me.Parent Is Nothing Then
      ' ParentChanged also fires on removal, and with no parent left the control disposes itself.
      MyBase.Dispose()
    End If
  End Sub

  Private Sub AbstractAttributeControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    ' The label may belong to a SplitContainer panel rather than to this control, so it is
    ' disposed here explicitly.
    lblAttributeCaption.Dispose()
  End Sub

#Region " Properties "

  Protected ReadOnly Property AttributeType() As AttributeTable
    Get
      Try
        ' The choice is made by table name alone; any other name throws, and the error is logged
        ' and rethrown to the caller.
        If _Attribute_Table.TableName = "MethodAttribute" Then
          Return AttributeTable.MethodAttribute
        ElseIf _Attribute_Table.TableName = "SampleAttribute" Then
          Return AttributeTable.SampleAttribute
        Else
          Throw New Exception("Unknown Table: " & _Attribute_Table.TableName)
        End If
      Catch ex As Exception
        ex.LogExceptionInFunction()
        Throw
      End Try
    End Get
  End Property

  Public Property SetBindingSource() As BindingSource
    Get
      Try
        Return _BindingSource
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Get
    Set(ByVal value As BindingSource)
      Try
        _BindingSource = value
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Set
  End Property

  Public Property SetFieldName() As String
    Get
      Try
        Return _FieldName
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Get
    Set(ByVal value As String)
      Try
        _FieldName = value
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Set
  End Property

  Public Property SetAttributeGUID() As Guid
    Get
      Try
        Return _Attribute_GUID
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Get
    Set(ByVal value As Guid)
      Try
        _Attribute_GUID = value
      Catch ex As Exception
        ex.LogExceptionInFunction()
      End Try
    End Set
  End Property

  Public Property SetAttributeTable() As DataTable
    Get
      Try
        Return _Attribute_Table
      Catch ex As Exception
        ex.LogExceptionInHandler()
      End Try
    End Get
    Set(ByVal value As DataTable)
      Try
        _Attribute_Table = value
      Catch ex As Exception
        ex.LogExceptionInHandler()
      End Try
    End Set
  End Property

  Public Property BoundControl() As Control
    Get
      Try
        Return _BoundControl
      Catch ex As Exception
        ex.LogExceptionInHandler()
      End Try
    End Get
    Set(ByVal value As Control)
      Try
        _BoundControl = value
        ' From now on, leaving the bound control runs EndEdit, which commits its edit.
        AddHandler _BoundControl.Leave, AddressOf EndEdit
      Catch ex As Exception
        ex.LogExceptionInHandler()
      End Try
    End Set
  End Property

  Public Property ToolTipText() As String
    Get
      ' The tooltip is attached to the caption label, not to the entry control.
      Return ToolTip.GetToolTip(lblAttributeCaption)
    End Get
    Set(ByVal value As String)
      ToolTip.SetToolTip(Me.lblAttributeCaption, value)
    End Set
  End Property
#End Region

#Region " Subroutines "
  Private Sub EndEdit(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      If TypeOf _BoundControl Is ComboBox Then
        WinForms.DebugWindow.AddDebugLine("EndEdit: " & DirectCast(_BoundControl, ComboBox).Text)
      End If

      If TypeOf _BoundControl Is TextBox Then
        If String.IsNullOrEmpty(_BoundControl.Text) Then
          ' For an empty text box, NullValue of String.Empty makes the binding parse empty text as
          ' the data source's null value instead of trying to convert it.
          _BoundControl.DataBindings(0).FormattingEnabled = True
          _BoundControl.DataBindings(0).NullValue = String.Empty
        End If
      End If
      ' Commits the pending edit of the binding source's current item to its underlying row.
      _BindingSource.EndEdit()
      If TypeOf _BoundControl Is ComboBox Then
        WinForms.DebugWindow.AddDebugLine("End EndEdit: " & DirectCast(_BoundControl, ComboBox).Text)
      End If
    Catch ex As Exception
      ex.LogExceptionInHandler()
    End Try
  End Sub ' LeaveControl

  Private Sub lblAttributeCaption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAttributeCaption.Click
    If Me.Enabled And Me.Visible Then
      ' Switching the tooltip off and on again lets it show again after the click.
      ToolTip.Active = False
      ToolTip.Active = True
      ' Raises this control's own Click, so handlers attached to the whole control also see clicks
      ' on the caption.
      OnClick(e)
    End If
  End Sub

#End Region
End Class
End Namespace
