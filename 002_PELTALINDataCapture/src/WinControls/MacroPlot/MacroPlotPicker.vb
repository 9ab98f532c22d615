' Declares a public class with no members, state or behavior.
Namespace WinControls.MacroPlot
Public Class MacroPlotPicker

End Class
End Namespace
