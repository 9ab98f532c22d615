Namespace WinControls.DataEntry
Partial Public Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
End Class
End Namespace
