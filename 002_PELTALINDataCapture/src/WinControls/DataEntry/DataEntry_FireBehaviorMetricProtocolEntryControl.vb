' Sets up an entry control around one sample event row and a database connection. The base builder
' gets a fresh empty DataSet, designer initialization runs next so the controls exist, and then
' the constructor keeps the row and connection, subscribes to the base's cancel event, hides the
' begin-collection button and restyles the toolbar.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports System.Data

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports Utilities.NullValues
Imports System.Windows.Forms

Namespace WinControls.DataEntry
Partial Public Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As IDbConnection)

        ' Required by the Windows Form Designer

        MyBase.New(New DataSet)
        InitializeComponent()

        Try

            Me._SampleEventRow = SampleElementRow
            Me._Connection = connection

            ' The subscription is made once per instance, here in the constructor, so each cancel
            ' raised by the base runs the handler once.
            AddHandler MyBase.CancelChanges, AddressOf Me.OnCancelChanges
            ' OnCancelChanges sets the data back to its original values
            ' it is the event handler for CancelChanges

            btnBeginCollection.Visible = False

            ' The four action buttons get the same 8.25 point bold sans serif font; the final
            ' argument is the GDI character set, 0.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, _
                    FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, _
                    FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, _
                    FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, _
                    FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))


            ' The separator labels use a larger 11 point regular font.
            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11.0!)

        Catch ex As Exception
            ' A failure during setup is logged rather than rethrown, so the control is still
            ' created but may be only partly configured.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

End Class
End Namespace
