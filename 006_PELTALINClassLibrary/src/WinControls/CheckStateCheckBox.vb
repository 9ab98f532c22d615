Namespace WinControls
    ''' <summary>
    ''' A check box whose Checked setter raises CheckStateChanged under Mono as under .NET. Mono's
    ''' raises CheckedChanged alone, so a caption set in CheckStateChanged missed the new state.
    ''' </summary>
    Public Class CheckStateCheckBox
        Inherits CheckBox

        ' The state CheckStateChanged was last raised for.
        Private _RaisedState As CheckState

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then OnCheckStateChanged(e)
        End Sub

        ' Mono's CheckState setter raises CheckedChanged first, then CheckStateChanged: once is enough.
        Protected Overrides Sub OnCheckStateChanged(ByVal e As EventArgs)
            If CheckState = _RaisedState Then Return
            _RaisedState = CheckState
            MyBase.OnCheckStateChanged(e)
        End Sub

    End Class
End Namespace
