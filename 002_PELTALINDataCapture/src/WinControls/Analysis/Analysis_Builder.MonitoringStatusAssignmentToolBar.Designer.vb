Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

    Private WithEvents tbrMonitoringStatusAssignment As TD.SandBar.ToolBar
End Class
End Namespace
