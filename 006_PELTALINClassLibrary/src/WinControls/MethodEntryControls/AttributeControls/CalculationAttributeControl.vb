Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' Calculated attribute: shows the field read-only. The table adapter writes the result of the
''' attribute's calculation into the field whenever a row it depends on changes.
''' </summary>
Public Class CalculationAttributeControl
    Inherits AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myCalculation As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable, ByVal myAttributeTableAdapter As DataTableTableAdapter)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        Try
            InitializeComponent()
            If myBindingSource IsNot Nothing Then
                txtCalculatedValue.DataBindings.Add(New Binding("Text", myBindingSource, myFieldName, True))
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

End Class
End Namespace
