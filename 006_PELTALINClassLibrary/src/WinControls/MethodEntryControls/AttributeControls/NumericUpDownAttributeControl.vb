' Shows a numeric attribute value in an up-down box bound to one field of a BindingSource, with
' its limits read from that attribute's row. The constructor binds the box first, then picks the
' method or sample attribute table by the inherited AttributeType. It copies the minimum, maximum
' and decimal places from that row, falling back to the widest Decimal range and zero places. On
' entering the box, an empty source gets a new row before edits are committed.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports PELTALIN.DataAccessModule

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class NumericUpDownAttributeControl
    Inherits AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        InitializeComponent()
        Try
            ' With no binding source, the box is neither bound nor limited, and BoundControl stays
            ' unset.
            If (myBindingSource Is Nothing) Then
                Exit Sub
            End If
            
            ' Formatting is enabled, so stored values are converted to and from the box's Decimal
            ' Value.
            nudAttributeUpDown.DataBindings.Add(New Binding("Value", myBindingSource, myFieldName, True))

            Dim attribute_Info As DataRow
            Dim result_decimal As Decimal
            Dim result_integer As Integer

            ' AttributeType comes from the base class and decides both the table's type and the
            ' column prefix used below.
            If (AttributeType = AttributeTable.MethodAttribute) Then
                ' The cast requires the table passed in to be the typed method attribute table;
                ' any other table throws and is caught below.
                attribute_Info = CType(myAttribute_table, ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable).FindByMethodAtt_GUID(myAttribute_GUID)

                ' A missing row throws to the catch, which skips the rest of the setup, including
                ' BoundControl.
                If attribute_Info Is Nothing Then
                    Throw New System.Exception("Method Attribute Not Found")
                End If

                ' A DBNull or non-numeric value falls back to Decimal.MinValue; for example "2.5"
                ' sets a minimum of 2.5, while "abc" leaves the box unbounded below.
                If (Not IsDBNull(attribute_Info("MethodAtt_Value_Minimum")) AndAlso Decimal.TryParse(attribute_Info("MethodAtt_Value_Minimum").ToString(), result_decimal)) Then
                    nudAttributeUpDown.Minimum = Decimal.Parse(attribute_Info("MethodAtt_Value_Minimum").ToString())
                Else : nudAttributeUpDown.Minimum = Decimal.MinValue
                End If


                If (Not IsDBNull(attribute_Info("MethodAtt_Value_Maximum")) AndAlso Decimal.TryParse(attribute_Info("MethodAtt_Value_Maximum").ToString(), result_decimal)) Then
                    nudAttributeUpDown.Maximum = Decimal.Parse(attribute_Info("MethodAtt_Value_Maximum").ToString())
                Else : nudAttributeUpDown.Maximum = Decimal.MaxValue
                End If

                ' A stored "3" shows three decimal places; a null or non-integer value shows whole
                ' numbers only.
                If (Not IsDBNull(attribute_Info("MethodAtt_DecimalPlaces")) AndAlso Integer.TryParse(attribute_Info("MethodAtt_DecimalPlaces").ToString(), result_integer)) Then
                    nudAttributeUpDown.DecimalPlaces = Integer.Parse(attribute_Info("MethodAtt_DecimalPlaces").ToString())
                Else : nudAttributeUpDown.DecimalPlaces = 0 'No Decimal Place
                End If
            Else
                ' The sample branch follows the same rules against the SampleAtt_ columns of the
                ' typed sample attribute table.
                attribute_Info = CType(myAttribute_table, ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable).FindBySampleAtt_GUID(myAttribute_GUID)

                If attribute_Info Is Nothing Then
                    Throw New System.Exception("Method Attribute Not Found")
                End If

                If (Not IsDBNull(attribute_Info("SampleAtt_Value_Minimum")) AndAlso Decimal.TryParse(attribute_Info("SampleAtt_Value_Minimum").ToString(), result_decimal)) Then
                    nudAttributeUpDown.Minimum = Decimal.Parse(attribute_Info("SampleAtt_Value_Minimum").ToString())
                Else : nudAttributeUpDown.Minimum = Decimal.MinValue
                End If


                If (Not IsDBNull(attribute_Info("SampleAtt_Value_Maximum")) AndAlso Decimal.TryParse(attribute_Info("SampleAtt_Value_Maximum").ToString(), result_decimal)) Then
                    nudAttributeUpDown.Maximum = Decimal.Parse(attribute_Info("SampleAtt_Value_Maximum").ToString())
                Else : nudAttributeUpDown.Maximum = Decimal.MaxValue
                End If

                If (Not IsDBNull(attribute_Info("SampleAtt_DecimalPlaces")) AndAlso Integer.TryParse(attribute_Info("SampleAtt_DecimalPlaces").ToString(), result_integer)) Then
                    nudAttributeUpDown.DecimalPlaces = Integer.Parse(attribute_Info("SampleAtt_DecimalPlaces").ToString())
                Else : nudAttributeUpDown.DecimalPlaces = 0 'No Decimal Place
                End If
            End If

            ' This is reached only when every lookup and limit above succeeded.
            Me.BoundControl = nudAttributeUpDown
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller still gets a control.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub nudAttributeUpDown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAttributeUpDown.Enter
        Try
            ' When the source has no rows, a new one is added so the bound field has a record to
            ' write into.
            If ((Me._BindingSource.Current Is Nothing) And (Me._BindingSource.Count = 0)) Then Me._BindingSource.AddNew()
            Me._BindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
