' Base for the analysis charts, each of which must render itself to a bitmap through
' GetChartBitmap; the protected header and plot-count fields are left for subclasses.
' AxisTickMarks gives subclasses one shared way to choose rounded axis limits and tick spacing.
Option Strict On
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports PELTALIN.ErrorModule

Namespace StatisticsReports.AnalysisCharts

    Public MustInherit Class AnalysisChart

#Region "Fields"

        Protected _PicBox As PictureBox
        Protected _MethodHeaders() As String
        Protected _StrataHeaders() As String
        Protected _StrataMonStatusHeaders As Dictionary(Of String, String())
        Protected _StrataPlotHeaders As Dictionary(Of String, String())
        Protected _StrataMaxPlots As Dictionary(Of String, Integer)

#End Region '\\ Fields

#Region "Methods"

        Public MustOverride Function GetChartBitmap() As Bitmap

#End Region '\\ Methods

#Region "Constructors"

        Protected Sub New()

        End Sub

#End Region '\\ Constructors

#Region "Helper Functions"

        ''' <summary>
        ''' Starts the tick step at the power of ten below the range per division and grows it
        ''' through 1, 2, 4, 5, 10 times that power until the divisions cover the range from a
        ''' floored start. It returns the start, end and step. For minimum 0, maximum 95 and 10
        ''' divisions, the step goes 1, 2, 4, 5, 10 and the result is 0, 100, 10.
        ''' </summary>
        Protected Function AxisTickMarks(ByVal minimumValue As Double, ByVal maximumValue As Double, ByVal divisions As Double) As Double()
            Dim returnDoubles(2) As Double

            Dim aTickInc As Double
            Dim numPrints As Double = 1
            ' Negative minimums are clamped to zero, so the first tick is never below 0.
            If minimumValue < 0 Then minimumValue = 0

            Try
                Dim I1 As Double = (maximumValue - minimumValue) / divisions
                aTickInc = 10 ^ Int(Math.Log10(I1))
                While (maximumValue > aTickInc * Int(minimumValue / aTickInc) + divisions * aTickInc)
                    numPrints += 1
                    If ((numPrints Mod 4) > 0) Then
                        aTickInc = 8 * aTickInc / 5
                    End If
                    aTickInc = 5 * aTickInc / 4
                End While
                returnDoubles(0) = aTickInc * Int(minimumValue / aTickInc) ' Position of first tick mark
                returnDoubles(1) = returnDoubles(0) + (divisions * aTickInc) ' position of final tick mark
                returnDoubles(2) = ((returnDoubles(1) - returnDoubles(0)) / divisions) ' Interval between tick marks

                Return returnDoubles

            Catch ex As Exception
                ' After logging, the function ends without a Return and yields Nothing instead of
                ' an array.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Function

#End Region

    End Class


End Namespace
