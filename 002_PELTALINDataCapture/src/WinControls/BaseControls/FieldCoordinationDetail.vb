' Detail pane that hosts a FieldCoordinationControl as its builder control, working on the current
' data instance. Start always creates a fresh control, while AddElement creates one seeded with a
' sample event row when none exists yet and otherwise passes the row to the existing control.
Namespace WinControls.BaseControls
Public Class FieldCoordinationDetail

#Region "Constructors"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' ElementRow must be a SampleEventRow; any other row makes CType throw, the exception is
    ''' logged and the function returns False, the Boolean default, since no Return is reached.
    ''' </summary>
    Public Overloads Function AddElement(ByRef ElementRow As System.Data.DataRow) As Boolean
        Try
            If Me.GetBuilderControl Is Nothing Then
                Me.SetBuilderControl(New PELTALIN.DataCapturePDAComponent.FieldCoordinationControl(My.Application.CurrentPELTALINDataInstance, CType(ElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)))
            Else
                CType(Me.GetBuilderControl, PELTALIN.DataCapturePDAComponent.FieldCoordinationControl).AddElement(CType(ElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow))
            End If
            Return True
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Overloads Function Start() As Boolean
        Try
            ' Replaces any builder control already set.
            Me.SetBuilderControl(New PELTALIN.DataCapturePDAComponent.FieldCoordinationControl(My.Application.CurrentPELTALINDataInstance))
            Return True
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region "Private Event Handlers"

    Private Sub FieldCoordinationDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The detail toolbar is hidden as soon as the pane loads.
        Me.tbrDetail.Visible = False
    End Sub

#End Region

End Class
End Namespace
