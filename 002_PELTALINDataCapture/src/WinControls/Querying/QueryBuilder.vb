' Declares the fields a Windows Forms user control keeps: a toolbar combo item, the project unit
' row, a loaded flag, species identifiers, classification column names and table, a method table
' adapter and a grid extender.
Imports PELTALIN.DataCapture.WinControls.GeneralForms
Imports PELTALIN.ClassLibrary.Reporting
Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary
Imports PELTALIN.StatisticalAnalysis
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary.ValidationRules
Imports TD.SandBar


Namespace WinControls.Querying
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private _cboQueryFiles As TD.SandBar.ComboBoxItem

    Private _ProjectUnitRow As PELTALINDataSet.ProjectUnitRow

    ''' <summary>
    ''' Starts as False, as Boolean fields do without an initializer.
    ''' </summary>
    Private _IsLoaded As Boolean

    ''' <summary>
    ''' Has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Private _SpeciesGuids As List(Of System.Guid)
    Private _SpeciesAttributeDataColumnName As String

#Region "Classify Fields"

    ''' <summary>
    ''' Spaces on both sides let it join two expressions without extra padding.
    ''' </summary>
    Private Const _AndString As String = " AND "
    Private Const _ClassifyGUIDcolumnName As String = "MethodAttribute_GUID"
    Private Const _ClassifyOrderColumnName As String = "Order"
    ''' <summary>
    ''' Each bound pairs an operator column with a cutoff column; the class label is kept in its own
    ''' column.
    ''' </summary>
    Private Const _ClassifyLowOpColumnName As String = "LowOp"
    Private Const _ClassifyLowCutoffColumnName As String = "LowCutoff"
    Private Const _ClassifyHighOpColumnName As String = "HighOp"
    Private Const _ClassifyHighCutoffColumnName As String = "HighCutoff"
    Private Const _ClassifyClassLabelColumnName As String = "ClassLabel"

    Private _ClassifyDataTable As DataTable

    Private _MethodDataTableAdapter As DataTableTableAdapter

    'Non vasuclar species are plants that do not have tracheophytes, i.e. include mosses, lichens, liverworts and hornworts.
    Private Const _NonVascularGUID As String = "0064dfb8-c6fb-4c91-88e1-dd2b82da80e0"

#End Region

    Private _DataGridViewExtender As DataGridViewExtender


End Class
End Namespace
