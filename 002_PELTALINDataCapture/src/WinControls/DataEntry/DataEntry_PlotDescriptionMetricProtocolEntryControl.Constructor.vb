' Builds the entry control for one sample event row and a database connection, starting the base
' builder control with an empty DataSet, routing base-class cancels to OnCancelChanges, hiding the
' begin-collection button and setting toolbar fonts.
Imports PELTALIN.DataCapture.DataCaptureBusinessObjects
Imports PELTALIN.ObjectExt
Imports System.Data.Common
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Namespace WinControls.DataEntry
Partial Public Class DataEntry_PlotDescriptionMetricProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Constructors"
    ''' <summary>
    ''' Creates a new instance of a control for the specified SampleElementRow
    ''' </summary>
    ''' <param name="SampleElementRow">The SampleElementRow for which to build the control</param>
    Public Sub New(ByVal SampleElementRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base receives a new, empty DataSet; nothing is filled into it here.
        MyBase.New(New DataSet())

        ' Runs before the Try so designer-created controls exist before fonts are set; an
        ' exception thrown here is not caught below.
        Me.InitializeComponent()

        Try
            ' The row and connection are stored first, so they stay set even if a later font
            ' assignment throws.
            _SampleEventRow = SampleElementRow
            _Connection = connection

            AddHandler MyBase.CancelChanges, AddressOf OnCancelChanges

            btnBeginCollection.Visible = False

            ' Command buttons get 8.25-point bold sans-serif; the separators below get plain
            ' 11-point.
            mnbSave.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 8.25!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 8.25!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 8.25!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 8.25!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))

            lblMainToolBarSeparator1.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 11.0!)

        Catch ex As Exception
            ' Exceptions are logged and swallowed, so the constructor still returns a control,
            ' possibly with some fonts unchanged.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

End Class
End Namespace
