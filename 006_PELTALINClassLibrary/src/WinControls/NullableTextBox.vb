' TextBox whose Text reports an empty box as Nothing and accepts Nothing as a way to clear it, so
' callers can treat empty input as null.
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls
    Public Class NullableTextBox
        Inherits Windows.Forms.TextBox

#Region "Constructor"

        ''' <summary>
        ''' Stays False until the base constructor has returned. Any Text access during base
        ''' construction therefore reads "" and any write is dropped.
        ''' </summary>
        Dim f_loaded As Boolean

        Public Overrides Property Text() As String
            Get
                Try
                    If Not f_loaded Then Return ""
                    ' After construction, an empty box reads as Nothing rather than "".
                    If MyBase.Text = "" Then Return Nothing
                    Return MyBase.Text
                Catch ex As Exception
                    LogExceptionInHandler(ex, False)
                End Try
            End Get
            Set(ByVal value As String)
                Try

                    If f_loaded Then
                        If value Is Nothing Then MyBase.Text = "" Else MyBase.Text = value
                    End If

                Catch ex As Exception
                    LogExceptionInHandler(ex, False)
                End Try
            End Set
        End Property

        Sub New()
            MyBase.New()
            f_loaded = True
        End Sub

#End Region

    End Class
End Namespace
