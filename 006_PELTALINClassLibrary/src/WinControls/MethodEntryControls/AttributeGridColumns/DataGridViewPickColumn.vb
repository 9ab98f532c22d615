' Defines a combo box column whose cells are DataGridViewPickCell. The column keeps its own copies
' of the data source, display member and value member, plus a method-attribute table and GUID.
' DataGridViewPickCell reads these Column* properties each time editing starts. It passes all five
' to the editing sub control, and the first three to the cell itself. The constructor also copies
' the first three into the base combo column, but later Column* changes reach the cells only on
' their next edit.
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataModule
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Namespace WinControls.MethodEntryControls.AttributeGridColumns
    Public Class DataGridViewPickColumn
        Inherits System.Windows.Forms.DataGridViewComboBoxColumn
        ''' <summary>
        ''' Kept apart from MyBase.DataSource. The pick cell's formatting casts its own DataSource
        ''' to DataView, so a source of any other type makes formatting fail, log the error and
        ''' return Nothing.
        ''' </summary>
        Private _DataSource As Object
        Private _DisplayMember As String
        Private _ValueMember As String
        ''' <summary>
        ''' The table and the GUID are not set by the constructor. They are handed only to the
        ''' editing sub control, never to the cell or the base column.
        ''' </summary>
        Private _MethodAttribute_Table As DataTable
        Private _MethodAttribute_GUID As Guid
        Public Sub New(ByVal DataSource As Object, ByVal DisplayMember As String, ByVal ValueMember As String)
            Try
                Me._DataSource = DataSource
                Me._DisplayMember = DisplayMember
                Me._ValueMember = ValueMember
                ' The template is set before the base DataSource and members, so the base combo
                ' column passes those values on to this pick cell template rather than to the
                ' template it made for itself.
                MyBase.CellTemplate = New DataGridViewPickCell
                ' No drop-down button is drawn in a cell unless it is being edited.
                MyBase.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                MyBase.DataSource = DataSource
                MyBase.DisplayMember = DisplayMember
                MyBase.ValueMember = ValueMember
            Catch ex As Exception
                ' A failure part way through leaves the column only partly set up; the error is
                ' logged and not rethrown.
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
                    ' A null template is let through, and so is the first one: Mono's combo column
                    ' constructor sets a plain combo cell before this constructor sets the pick cell.
                    ' Any other rejected type throws, the throw is caught and logged, and the current
                    ' template stays in place.
                    If value IsNot Nothing AndAlso MyBase.CellTemplate IsNot Nothing AndAlso _
                    Not GetType(DataGridViewPickCell).IsAssignableFrom(value.GetType()) Then
                        Throw New InvalidCastException("Must be a DataGridViewPickCell")
                    End If

                    MyBase.CellTemplate = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Setting this leaves MyBase.DataSource unchanged. The new value reaches a cell when that
        ''' cell next starts editing, where it is assigned to both the cell and its sub control.
        ''' </summary>
        Public Property ColumnDataSource() As Object
            Get
                Try
                    Return Me._DataSource
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Object)
                Try
                    Me._DataSource = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        Public Property ColumnDisplayMember() As String
            Get
                Try
                    Return Me._DisplayMember
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As String)
                Try
                    Me._DisplayMember = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        Public Property ColumnValueMember() As String
            Get
                Try
                    Return Me._ValueMember
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As String)
                Try
                    Me._ValueMember = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Read by the cell only when its owning column is a DataGridViewPickColumn. A getter that
        ''' fails logs the error and returns Nothing.
        ''' </summary>
        Public Property ColumnMethodAttribute_Table() As DataTable
            Get
                Try
                    Return Me._MethodAttribute_Table
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As DataTable)
                Try
                    Me._MethodAttribute_Table = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
        Public Property ColumnMethodAttribute_GUID() As Guid
            Get
                Try
                    Return Me._MethodAttribute_GUID
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Guid)
                Try
                    Me._MethodAttribute_GUID = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

    End Class


End Namespace
