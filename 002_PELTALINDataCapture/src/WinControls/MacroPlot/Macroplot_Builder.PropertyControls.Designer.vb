Namespace WinControls.MacroPlot
Partial Class Macroplot_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Friend WithEvents MacroPlotErrorProvider As ErrorProvider
    Friend WithEvents TabImageList As ImageList
    Friend WithEvents MacroPlotBindingSource As BindingSource
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlProperties As Panel
    Friend WithEvents picMacroplot As PictureBox
    Friend WithEvents pnlName As Panel
    Friend WithEvents pnlPurpose As System.Windows.Forms.Panel
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents gbxProjectUntis As GroupBox
    Friend WithEvents lblName As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents txtPurpose As TextBox
    Friend WithEvents lblPurpose As Label
    Friend WithEvents lblType As Label
    Friend WithEvents cboPlotType As ComboBox
    Friend WithEvents btnProjectUnitAssign As Button
    Friend WithEvents txtProjectUnits As TextBox
    Friend WithEvents gbxSiteCharacteristics As GroupBox
    Friend WithEvents pnlElevationUnits As Panel
    Friend WithEvents lblElevationUnits As Label
    Friend WithEvents pnlElevation As Panel
    Friend WithEvents txtElevation As TextBox
    Friend WithEvents lblElevation As Label
    Friend WithEvents pnlTransect As Panel
    Friend WithEvents txtSlopeTransect As TextBox
    Friend WithEvents lblSlopeTransect As Label
    Friend WithEvents pnlHillSlope As Panel
    Friend WithEvents txtSlopeHill As TextBox
    Friend WithEvents lblSlopeHill As Label
    Friend WithEvents pnlAspect As Panel
    Friend WithEvents txtAspect As TextBox
    Friend WithEvents lblAspect As Label
    Friend WithEvents pnlAzimuth As Panel
    Friend WithEvents txtAzimuth As TextBox
    Friend WithEvents lblAzimuth As Label
    Friend WithEvents gbxLocation As GroupBox
    Friend WithEvents pnlLatitude As Panel
    Friend WithEvents txtDD_Lat As TextBox
    Friend WithEvents lblDD_Lat As Label
    Friend WithEvents pnlLongitude As Panel
    Friend WithEvents txtDD_Long As TextBox
    Friend WithEvents lblDD_Long As Label
    Friend WithEvents pnlPDOP As Panel
    Friend WithEvents txtPDOP As TextBox
    Friend WithEvents lblPDOP As Label
    Friend WithEvents pnlPrecision As Panel
    Friend WithEvents txtPrecision As TextBox
    Friend WithEvents lblPrecision As Label
    Friend WithEvents pnlDatum As Panel
    Friend WithEvents txtDatum As TextBox
    Friend WithEvents lblDatum As Label
    Friend WithEvents pnlUMTZone As System.Windows.Forms.Panel

End Class
End Namespace
