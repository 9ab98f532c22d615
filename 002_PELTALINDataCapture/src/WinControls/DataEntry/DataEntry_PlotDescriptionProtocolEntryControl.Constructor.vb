' Builds the plot description entry control for one sample event and database connection, keeping
' both in fields for later use. It then subscribes its own cancel handler, hides the
' begin-collection button and restyles the toolbar fonts. Any failure during this setup is logged
' instead of being thrown to the caller.
Imports PELTALIN.ClassLibrary
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.DataEntry
Partial Public Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base control receives a new, empty DataSet rather than one tied to the sample event
        ' row.
        MyBase.new(New DataSet())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection
            ' The control handles its own CancelChanges event, so a cancel raised here runs
            ' OnCancelChanges.
            AddHandler Me.CancelChanges, New CancelChangesEventHandler(AddressOf Me.OnCancelChanges)
            Me.btnBeginCollection.Visible = False
            ' The toolbar buttons get bold 8.25-point generic sans-serif, while the separators
            ' below get plain 11-point text.
            Me.mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
        Catch ex As Exception
            ' If an exception is logged here, the constructor still returns, so later setup steps
            ' may not have run.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

End Class
End Namespace
