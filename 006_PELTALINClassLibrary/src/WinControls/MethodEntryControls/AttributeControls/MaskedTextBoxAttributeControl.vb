Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' Text box that accepts digits, one decimal point, a minus sign and Backspace. It caps the number
''' of digits after the point at DecimalPlaces.
''' </summary>
Public Class DecimalTextBox
    Inherits System.Windows.Forms.TextBox

    ''' <summary>
    ''' Backs DecimalPlaces and is read by OnKeyPress on every digit and point key to decide whether
    ''' the key is kept.
    ''' </summary>
    Protected _DecimalPlaces As Integer = 0

    ''' <summary>
    ''' Setting e.Handled to True drops the key, while calling the base method lets it through, so
    ''' every branch below does exactly one of the two.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = "."c Or e.KeyChar = vbBack Or e.KeyChar = "-"c Then

            If e.KeyChar = "-"c Then
                ' A minus is kept only with the caret at position 0, and only if the text has none
                ' or the selection covers the existing one: with "12" and the caret at 0 it is
                ' kept, but with "-12" and nothing selected it is refused.
                If (Me.SelectionStart <> 0) Or (Me.Text.IndexOf("-"c) >= 0 And Me.SelectedText.IndexOf("-"c) < 0) Then
                    e.Handled = True
                    Exit Sub
                End If
                MyBase.OnKeyPress(e)
            ElseIf e.KeyChar = "."c Then

                ' A point is accepted only if DecimalPlaces is above 0 and either the text has no
                ' point yet or the selection being replaced holds it.
                If (Me.Text.IndexOf("."c) < 0 Or Me.SelectedText.IndexOf("."c) >= 0) And _DecimalPlaces > 0 Then
                    MyBase.OnKeyPress(e)
                    Exit Sub
                Else
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf e.KeyChar >= "0"c And e.KeyChar <= "9"c And Me.Text.IndexOf("."c) >= 0 And Me.SelectionStart > Me.Text.IndexOf("."c) And Me.SelectionLength = 0 Then

                ' For example, with DecimalPlaces 2, "1.2" gives 3 - 1 = 2, which is not above 2,
                ' so the digit is allowed. "1.25" gives 4 - 1 = 3, so a further digit is refused.
                If Me.Text.Length - Me.Text.IndexOf("."c) > _DecimalPlaces Then
                    ' This branch applies only to a digit typed after the point with nothing
                    ' selected, and the length minus the point's index counts the point plus the
                    ' digits already after it.
                    e.Handled = True
                    Exit Sub
                Else
                    MyBase.OnKeyPress(e)
                    Exit Sub
                End If
            Else
                ' Digits typed before the point, digits typed over a selection, digits in text
                ' without a point, and Backspace all reach here and are passed on unchecked.
                MyBase.OnKeyPress(e)
                Exit Sub
            End If

        Else
            ' Any other key is accepted only while the text is blank.
            If String.IsNullOrEmpty(Me.Text.Trim) Then
                MyBase.OnKeyPress(e)
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The default of 0 rejects the decimal point entirely.
    ''' </summary>
    Public Property DecimalPlaces() As Integer
        Get
            Try
                Return _DecimalPlaces

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal Value As Integer)

            Try
                _DecimalPlaces = Value

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property
End Class

''' <summary>
''' Edits one attribute field through txtAttributeText, whose decimal cap is read from the
''' attribute's row in the method or sample attribute table.
''' </summary>
Public Class MaskedTextBoxAttributeControl
    Inherits PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        ' InitializeComponent must run before the binding is added, because it creates
        ' txtAttributeText.
        Try

            InitializeComponent()
            If myBindingSource IsNot Nothing Then
                ' The last argument turns on formatting, so the bound value is converted to and
                ' from text for display.
                txtAttributeText.DataBindings.Add(New Binding("Text", myBindingSource, myFieldName, True))
            End If

            Dim dr As DataRow


            ' AttributeType decides which table the GUID is looked up in, and myAttribute_table is
            ' cast to that table's type.
            If Me.AttributeType = AttributeTable.MethodAttribute Then
                dr = DirectCast(myAttribute_table, DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable).FindByMethodAtt_GUID(myAttribute_GUID)
                If dr Is Nothing Then
                    Throw New Exception("Method Attribute Not Found")
                End If
                Dim decimalPlaces As Integer
                ' A DBNull or non-integer value falls back to 0, which blocks decimal input.
                If Not IsDBNull(dr.Item("MethodAtt_DecimalPlaces")) AndAlso Int32.TryParse(dr.Item("MethodAtt_DecimalPlaces").ToString, decimalPlaces) Then
                    ' A value such as 3 gives three digits after the point, while a value that is
                    ' not an integer takes the Else branch.
                    txtAttributeText.DecimalPlaces = Int32.Parse(dr.Item("MethodAtt_DecimalPlaces").ToString)

                Else
                    txtAttributeText.DecimalPlaces = 0
                End If
            Else
                dr = DirectCast(myAttribute_table, DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable).FindBySampleAtt_GUID(myAttribute_GUID)
                If dr Is Nothing Then
                    Throw New Exception("Method Attribute Not Found")
                End If
                Dim decimalPlaces As Integer
                If Not IsDBNull(dr.Item("SampleAtt_DecimalPlaces")) AndAlso Int32.TryParse(dr.Item("SampleAtt_DecimalPlaces").ToString, decimalPlaces) Then
                    txtAttributeText.DecimalPlaces = Int32.Parse(dr.Item("SampleAtt_DecimalPlaces").ToString)

                Else
                    txtAttributeText.DecimalPlaces = 0
                End If
            End If

            ' BoundControl is set only after the lookup and the decimal setup have succeeded.
            Me.BoundControl = txtAttributeText

        Catch ex As Exception
            ' A missing row, a failed cast, or any other exception above is logged here rather
            ' than thrown, which leaves BoundControl unset and DecimalPlaces at whatever value it
            ' last held.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    Private Sub txtAttributeText_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAttributeText.Enter

        Try
            ' When the source is empty, a new row is added on entry so that typed text has a row
            ' to bind to.
            If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then
                _BindingSource.AddNew()
            End If
            ' Committing here ends any pending edit, including the row just added, before the user
            ' starts typing.
            _BindingSource.EndEdit()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub
End Class
End Namespace
