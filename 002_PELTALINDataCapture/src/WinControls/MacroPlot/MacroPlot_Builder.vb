' Declares the designer-owned parts of a macroplot builder control, which inherits from
' AbstractBuilderControl. The control gathers UTM zone and X/Y coordinates, elevation units,
' entry, retire and future-visit dates, and a located-by name. It uses tabs for directions, start
' point, metadata, comments and eight user variables. It also holds typed dataset rows and two
' input flags, all shared by every part of this partial class.
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.BaseClasses
Imports PELTALIN.ClassLibrary.DAL
Imports PELTALIN.ClassLibrary.BLL
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.Common.Utilities
Imports System.Data.SqlServerCe

Namespace WinControls.MacroPlot
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Macroplot_Builder
    Inherits AbstractBuilderControl

#Region " Component Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each UTM value uses a panel, text box and label trio. Because the fields are WithEvents, any
    ''' handler tied to them by a Handles clause moves to a new control when the field is
    ''' reassigned. Friend access lets any code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents txtUTMZone As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMZone As System.Windows.Forms.Label
    Friend WithEvents pnlUTMY As System.Windows.Forms.Panel
    Friend WithEvents txtUTMY As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMY As System.Windows.Forms.Label
    Friend WithEvents pnlUTMX As System.Windows.Forms.Panel
    Friend WithEvents txtUTMX As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMX As System.Windows.Forms.Label
    Friend WithEvents gbxInstallation As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Elevation units are picked from a combo box, so the unit arrives as a selected item rather
    ''' than as typed text.
    ''' </summary>
    Friend WithEvents cboElevationUnits As System.Windows.Forms.ComboBox
    Friend WithEvents pnlRetireDate As System.Windows.Forms.Panel
    Friend WithEvents lblDateOut As System.Windows.Forms.Label
    Friend WithEvents pnlFutureVisit As System.Windows.Forms.Panel
    Friend WithEvents lblFutureVisit As System.Windows.Forms.Label
    Friend WithEvents pnlDateIn As System.Windows.Forms.Panel
    Friend WithEvents lblDateIn As System.Windows.Forms.Label
    Friend WithEvents pnlLocatedBy As System.Windows.Forms.Panel
    Friend WithEvents txtLocatedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblLocatedBy As System.Windows.Forms.Label
    ''' <summary>
    ''' The tab control holds four declared pages: directions, metadata, comments and user
    ''' variables. The directions page also holds a separate start-point group.
    ''' </summary>
    Friend WithEvents tabcMacroPlot As System.Windows.Forms.TabControl
    Friend WithEvents tabDirections As System.Windows.Forms.TabPage
    Friend WithEvents tabMetadata As System.Windows.Forms.TabPage
    Friend WithEvents tabComments As System.Windows.Forms.TabPage
    Friend WithEvents tabUserVariables As System.Windows.Forms.TabPage
    Friend WithEvents gbxDirections As System.Windows.Forms.GroupBox
    Friend WithEvents txtDirections As System.Windows.Forms.TextBox
    Friend WithEvents gbxStartPoint As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtMetaData As System.Windows.Forms.TextBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The eight user-variable trios are declared in the order 1, 8, 7 down to 2. Field declaration
    ''' order has no effect on where the controls appear.
    ''' </summary>
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlUV8 As System.Windows.Forms.Panel
    Friend WithEvents txtUV8 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV8 As System.Windows.Forms.Label
    Friend WithEvents pnlUV7 As System.Windows.Forms.Panel
    Friend WithEvents txtUV7 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV7 As System.Windows.Forms.Label
    Friend WithEvents pnlUV6 As System.Windows.Forms.Panel
    Friend WithEvents txtUV6 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV6 As System.Windows.Forms.Label
    Friend WithEvents pnlUV5 As System.Windows.Forms.Panel
    Friend WithEvents txtUV5 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV5 As System.Windows.Forms.Label
    Friend WithEvents pnlUV4 As System.Windows.Forms.Panel
    Friend WithEvents txtUV4 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV4 As System.Windows.Forms.Label
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    ''' <summary>
    ''' All three dates use plain text boxes, so any date value read from them starts out as text.
    ''' </summary>
    Friend WithEvents txtDateIn As System.Windows.Forms.TextBox
    Friend WithEvents txtFutureVisit As System.Windows.Forms.TextBox
    Friend WithEvents txtDateOut As System.Windows.Forms.TextBox

#End Region

#Region " Class Varibles "

    ''' <summary>
    ''' These typed rows come from PELTALINDataSet. Each stays Nothing until assigned, so code that
    ''' reads one must first check that it has been set.
    ''' </summary>
    Private _MacroPlotRow As MacroPlotRow
    Private _CandidatePlotRow As CandidatePlotRow
    Private _ProjectUnitRow As ProjectUnitRow
    Private _MM_ProjectUnit_MacroPlotRow As MM_ProjectUnit_MacroPlotRow
    ''' <summary>
    ''' Both flags start as False, the Boolean default, and are only True once some code sets them.
    ''' </summary>
    Private _NonNumberEntered As Boolean
    Private _BadTextEntered As Boolean

#End Region

End Class
End Namespace
