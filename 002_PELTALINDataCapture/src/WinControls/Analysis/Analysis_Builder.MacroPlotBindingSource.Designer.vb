Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Friend WithEvents MacroPlotBindingSource As System.Windows.Forms.BindingSource

End Class
End Namespace
