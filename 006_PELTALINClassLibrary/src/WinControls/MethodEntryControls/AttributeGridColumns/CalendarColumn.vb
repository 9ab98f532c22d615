' Defines a DataGridView column whose cells are CalendarCell, so each cell is edited with a date
' picker. The template setter accepts Nothing or any CalendarCell or derived cell, and it throws
' InvalidCastException for any other cell type.
Namespace WinControls.MethodEntryControls.AttributeGridColumns

    Public Class CalendarColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New CalendarCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                If Not (value Is Nothing) AndAlso Not GetType(CalendarCell).IsAssignableFrom(value.GetType()) Then
                    Throw New InvalidCastException("Must be a CalendarCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

    End Class

End Namespace
