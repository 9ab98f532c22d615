Imports PELTALIN.ErrorModule

Namespace WinControls.MasterDetailPanes
Public Module MasterDetailEventArgs

    Public Class MasterEventArgs

    End Class

    ''' <summary>
    ''' Event data telling listeners how a master-detail record edit ended.
    ''' </summary>
    Public Class FinishedModifyEventArgs
        Inherits System.EventArgs
        '
        ' Class to provide event arguments at the completion of the master detail programs
        '   modification of a record or records.
        '
        '
        Private _ModificationAction As ModificationActions

        Public Sub New(ByVal ModificationAction As ModificationActions)
            '
            'TAKE THE POINT OF WHERE THE SAVE OCCURED AS A PARAMETER ON THE CONSTRUCTOR
            '
            Try
                _ModificationAction = ModificationAction
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try

        End Sub

        Public ReadOnly Property ModificationAction() As ModificationActions
            Get
                Return _ModificationAction
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Values are positional from zero, so inserting a member renumbers those after it.
    ''' </summary>
    Public Enum ModificationActions
        'THIS ENUMERATION DETERMINES WHAT ACTION WAS PERFORMED ON THE DATA
        Saved
        Canceled
        Deleted
        SavedSwitch
    End Enum

End Module
End Namespace
