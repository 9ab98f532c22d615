' Form that shows one bar chart and offers menu items to save it as a BMP file or copy it to the
' clipboard. Each constructor builds the chart object around the form's picture box: the
' unstratified one creates a BarChartPlots, and the stratified one creates a mean or median strata
' chart chosen by StrataType. Every paint, save and copy asks _AnalysisChart for a new bitmap,
' then disposes it or hands it to the clipboard. If creating the chart throws, the error is logged
' and _AnalysisChart stays Nothing, which the paint handler checks for.
Namespace StatisticsReports.AnalysisCharts
Public Class BarChartDisplay

    ''' <summary>
    ''' Set once by a constructor; Nothing when creation threw or, in the strata constructor, no
    ''' Case matched.
    ''' </summary>
    Private _AnalysisChart As AnalysisChart

    ''' <summary>
    ''' Picks which strata chart class the second constructor creates.
    ''' </summary>
    Enum StrataType
        Mean
        Median
    End Enum

    ''' <summary>
    ''' Passes the arguments straight to BarChartPlots, which reads only the NoStrata entry of each
    ''' dictionary.
    ''' </summary>
    Sub New(ByVal MethodHeaders As String(), _
            ByVal StrataMonStatusHeaders As Dictionary(Of String, String()), _
            ByVal StrataPlotHeaders As Dictionary(Of String, String()), _
            ByVal StrataReportData As Dictionary(Of String, Double(,)), _
            ByVal StrataMaxPlots As Dictionary(Of String, Integer))  'used if NoStrataQ = TRUE


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Comes after InitializeComponent because picChartDisplay must already exist; the
            ' chart sizes its bitmaps from that box.
            _AnalysisChart = New AnalysisCharts.BarChartPlots(picChartDisplay, _
                                                                MethodHeaders, _
                                                                StrataMonStatusHeaders, _
                                                                StrataPlotHeaders, _
                                                                StrataReportData, _
                                                                StrataMaxPlots)
        Catch ex As Exception
            ' Logged, not rethrown, so the form still opens; painting then draws nothing.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The mean and median chart classes take identical arguments, so only the class named in the
    ''' Select differs.
    ''' </summary>
    Sub New(ByVal StrataType As StrataType, _
            ByVal MethodHeaders As String(), _
            ByVal StrataHeaders As String(), _
            ByVal StrataMonStatusHeaders As Dictionary(Of String, String()), _
            ByVal StrataPlotHeaders As Dictionary(Of String, String()), _
            ByVal StrataMaxPlots As Dictionary(Of String, Integer), _
            ByVal StrataPlots As Dictionary(Of String, Integer()), _
            ByVal Alpha As String, _
            ByVal StrataReportData As Dictionary(Of String, Double(,)))  'used if NoStrataQ = FALSE

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try

            Select Case StrataType
                Case AnalysisCharts.BarChartDisplay.StrataType.Mean
                    _AnalysisChart = New BarChartStrataMean(picChartDisplay, _
                                                            MethodHeaders, _
                                                            StrataHeaders, _
                                                            StrataMonStatusHeaders, _
                                                            StrataPlotHeaders, _
                                                            StrataMaxPlots, _
                                                            StrataPlots, _
                                                            Alpha, _
                                                            StrataReportData)
                Case AnalysisCharts.BarChartDisplay.StrataType.Median
                    _AnalysisChart = New BarChartStrataMedian(picChartDisplay, _
                                                              MethodHeaders, _
                                                              StrataHeaders, _
                                                              StrataMonStatusHeaders, _
                                                              StrataPlotHeaders, _
                                                              StrataMaxPlots, _
                                                              StrataPlots, _
                                                              Alpha, _
                                                              StrataReportData)
            End Select
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#Region "Menu Bar Events"
    ''' <summary>
    ''' Cancel writes nothing. On OK a fresh bitmap is rendered at the picture box's pixel size,
    ''' written as BMP to the chosen path and then disposed.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Try
            Me.SaveFileDialogBitMap.InitialDirectory = "C:"
            Me.SaveFileDialogBitMap.Filter = "bitmap files (*.bmp)|*.bmp"
            Dim dr As DialogResult = Me.SaveFileDialogBitMap.ShowDialog()
            If dr = Windows.Forms.DialogResult.OK Then
                Using tBitmap As Bitmap = _AnalysisChart.GetChartBitmap 'this adds the page items
                    ' Changes only the DPI stored with the image; the pixel count stays that of
                    ' the picture box.
                    tBitmap.SetResolution(600, 600)
                    tBitmap.Save(Me.SaveFileDialogBitMap.FileName.ToString, System.Drawing.Imaging.ImageFormat.Bmp)
                End Using
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Renders a fresh chart and puts it on the clipboard with the same 600 DPI setting as the save
    ''' path, then confirms with a message box.
    ''' </summary>
    Private Sub mnbCopy_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCopy.Activate
        Try
            ' Not disposed: the clipboard keeps this bitmap, and Mono reads it only when another
            ' program pastes.
            Dim tBitmap As Bitmap = _AnalysisChart.GetChartBitmap
            tBitmap.SetResolution(600, 600)
            Clipboard.SetImage(tBitmap)
            MsgBox("Graph copied to clipboard.     ", MsgBoxStyle.Information, "Copy to Clipboard")
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "Utility Subs"

    ''' <summary>
    ''' Renders a new bitmap on every paint and draws it at the box's top-left; a Nothing result,
    ''' which BarChartPlots returns when its drawing throws, is skipped.
    ''' </summary>
    Private Sub picBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picChartDisplay.Paint
        If _AnalysisChart Is Nothing Then Return
        Using tBitmap As Bitmap = _AnalysisChart.GetChartBitmap
            If tBitmap IsNot Nothing Then e.Graphics.DrawImage(tBitmap, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Forcing a repaint makes the paint handler render a bitmap at the picture box's current size.
    ''' </summary>
    Private Sub BarChartDisplay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
#End Region

End Class
End Namespace
