Imports PELTALIN.DataCapture.DataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlServerCe
Imports PELTALIN.Utilities.StringMethods

Namespace WinControls.DataEntry
''' <summary>
''' A control class meant to be instantiated and added to controls as sub control.  This contains the single method entry controls for the various method types. 
''' </summary> 
Partial Public Class DataEntry_FireBehaviorProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "toolbar"

#End Region


#Region "Parameters"

#End Region


#Region "Constructor"

    ''' <summary>
    ''' Neither argument is checked for Nothing; both are stored as given.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base is handed a new, empty DataSet, while the sample event row and connection are
        ' kept in separate fields.
        MyBase.New(New DataSet())
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Any failure from here on is logged and swallowed, so construction still succeeds but the
        ' remaining setup steps are skipped.
        Try
            'Add any initialization after the InitializeComponent() call.
            'initialize class wide params
            _SampleEventRow = SampleElementRow
            _Connection = connection
            ' Subscribed once per instance here; adding it again elsewhere would run
            ' OnCancelChanges twice per cancel.
            AddHandler CancelChanges, AddressOf OnCancelChanges

            'toolbar
            btnBeginCollection.Visible = False
            ' Set after InitializeComponent so these fonts override whatever the designer
            ' assigned.
            mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' Separators use a larger, regular-weight 11pt font rather than the 8.25pt bold of the
            ' buttons.
            lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region

End Class

End Namespace
