' Declares a public class with no fields, properties or methods.
Namespace WinControls.MacroPlot
Public Class CandidatePlotPicker

End Class
End Namespace
