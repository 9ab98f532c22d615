Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Components"

#End Region

End Class
End Namespace
