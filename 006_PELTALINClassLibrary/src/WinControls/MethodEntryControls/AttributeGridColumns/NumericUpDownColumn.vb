' Defines a grid column for Decimal values whose cells are NumericUpDownCell, edited through
' NumericUpDownEditingControl. The column stores a default, bounds, an increment and a
' decimal-place count. Each time a cell starts editing, NumericUpDownCell copies decimal places,
' maximum, minimum and increment onto the editing control in that order. It then loads the cell's
' value, or zero when that value does not parse as Decimal. Exceptions from every property here
' are logged rather than thrown.
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataModule
Namespace WinControls.MethodEntryControls.AttributeGridColumns
    Public Class NumericUpDownColumn
        Inherits System.Windows.Forms.DataGridViewColumn

        Private _default As Decimal
        Private _maximum As Decimal
        Private _minimum As Decimal
        Private _increment As Decimal
        Private _DecimalPlaces As Int32

        Public Sub New()

            ' Passing the cell to the base constructor makes it the column's template from the
            ' start.
            MyBase.New(New NumericUpDownCell)

            Try
                Me._default = New Decimal
                ' The full Decimal range, ±79,228,162,514,264,337,593,543,950,335, so the column
                ' has no bounds until limits are set.
                Me._minimum = Decimal.MinValue
                Me._maximum = Decimal.MaxValue
                ' With increment 1, each arrow press changes the value by one, for example from 3
                ' to 4.
                Me._increment = Decimal.One
                Me._DecimalPlaces = 0
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub
        Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell

            Get
                Try
                    Return MyBase.CellTemplate
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As System.Windows.Forms.DataGridViewCell)
                Try
                    ' A null value clears the template. Any type other than NumericUpDownCell
                    ' throws, the throw is caught and logged, and the old template stays.
                    If value IsNot Nothing AndAlso _
                    Not GetType(NumericUpDownCell).IsAssignableFrom(value.GetType()) Then
                        Throw New InvalidCastException("Must be a NumericUpDownCell")
                    End If

                    MyBase.CellTemplate = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public Property ColumnDefault() As Decimal

            Get
                Try
                    Return Me._default
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Try
                    Me._default = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' The cell sets Maximum before Minimum, and NumericUpDown moves the other bound when they
        ''' cross. With ColumnMaximum 5 and ColumnMinimum 10, the control ends with both bounds at
        ''' 10. A cell value outside the bounds makes the Value assignment throw, which the cell
        ''' logs.
        ''' </summary>
        Public Property ColumnMaximum() As Decimal

            Get
                Try
                    Return Me._maximum
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Try
                    Me._maximum = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        Public Property ColumnMinimum() As Decimal

            Get
                Try
                    Return Me._minimum
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Try
                    Me._minimum = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        Public Property ColumnIncrement() As Decimal

            Get
                Try
                    Return Me._increment
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Try
                    Me._increment = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Any Int32 is stored here. NumericUpDown rejects a count below 0 or above 99, so such a
        ''' value makes the cell's setup throw at its first step. The cell logs the error, and the
        ''' bounds, increment and value are left unset.
        ''' </summary>
        Public Property ColumnDecimalPlaces() As Int32

            Get
                Try
                    Return Me._DecimalPlaces
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Int32)
                Try
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
                Me._DecimalPlaces = value
            End Set
        End Property
    End Class
End Namespace
