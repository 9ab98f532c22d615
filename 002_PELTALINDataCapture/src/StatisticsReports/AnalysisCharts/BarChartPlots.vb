' Draws an unstratified grouped bar chart onto a new bitmap sized to the picture box: one group of
' bars per plot, one hatched bar per status header, a scaled y axis, plot labels under the groups,
' header text, a hatch legend and a vertical axis title. The constructor only stores its
' arguments; all drawing happens in GetChartBitmap, which reads only the NoStrata entry of each
' dictionary. Drawing uses logical units, x from -15 to 110 plus legend room and y from -15 to
' 120, mapped to pixels by scale and translate transforms that are rebuilt before each text
' section. Cells holding -999 are drawn as missing, with an asterisk.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Namespace StatisticsReports.AnalysisCharts
Public Class BarChartPlots
    Inherits AnalysisChart


#Region "Private Class Variable Declarations"

    ''' <summary>
    ''' Value grids indexed (plot, status column); only the NoStrata key is read.
    ''' </summary>
    Private _StrataReportData As Dictionary(Of String, Double(,))


#End Region

#Region "Constructors"
    ''' <summary>
    ''' Stores the arguments in fields. GetChartBitmap later prefixes "* " onto entries of the
    ''' status header arrays passed in here, so the caller's arrays change too.
    ''' </summary>
    Public Sub New( _
                    ByRef PicBox As PictureBox, _
                    ByVal MethodHeaders As String(), _
                    ByVal StrataMonStatusHeaders As Dictionary(Of String, String()), _
                    ByVal StrataPlotHeaders As Dictionary(Of String, String()), _
                    ByVal StrataReportData As Dictionary(Of String, Double(,)), _
                    ByVal StrataMaxPlots As Dictionary(Of String, Integer))

        Try
            _PicBox = PicBox
            _MethodHeaders = MethodHeaders
            _StrataMonStatusHeaders = StrataMonStatusHeaders
            _StrataPlotHeaders = StrataPlotHeaders
            _StrataMaxPlots = StrataMaxPlots
            _StrataReportData = StrataReportData
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole chart on each call into a new bitmap that the caller must dispose.
    ''' </summary>
    Public Overrides Function GetChartBitmap() As System.Drawing.Bitmap

        Dim RetBitMap As Bitmap
        Dim CellRect As Rectangle
        Dim MarginRect As Rectangle
        Dim pen As New Pen(Color.Black, -1) 'width in screen pixels
        ' Text size is in the same scaled space as the geometry, which is why label widths below
        ' are estimated at two logical units per character.
        Dim DrawingFont As New System.Drawing.Font("Arial", 2, FontStyle.Regular)
        Dim DrawingFontBold As New System.Drawing.Font("Arial", 2, FontStyle.Bold)
        Dim DrawingFontForSplat As New System.Drawing.Font("Arial", 2, FontStyle.Regular)
        Dim FontBrush As New SolidBrush(Color.Black)
        Dim AdjacentPlotsNeedRotationQ As Boolean = False
        Dim XBoundMin, YBoundMin, YBoundMax, XBoundMax As Double

        Dim CenterAxisTickValsAndNums(3) As Double
        Dim DeltaTickMark, CurrentTickMark As Double
        Dim LongestTickLabelLen As Integer
        Dim MinVal, MaxVal, StepSize As Double

        ' Indexed by status column for both the bars and the legend, so each column gets the same
        ' fill in both places; ten styles are defined.
        Dim HatchStylesNineScale As HatchStyle() = {HatchStyle.Percent80, HatchStyle.Percent70, HatchStyle.Percent50, HatchStyle.Percent30, HatchStyle.Percent20, _
                                                    HatchStyle.Percent75, HatchStyle.Percent60, HatchStyle.Percent40, HatchStyle.Percent25, HatchStyle.Percent10} 'matrix II
        Dim SplatNeeded As Boolean = False
        Dim grfx As Graphics = Nothing
        Try
            'figure the scale
            'Scale from 0 to 100
            Dim FirstStrata As String = "NoStrata"


            RetBitMap = New Bitmap(_PicBox.Width, _PicBox.Height)
            grfx = Graphics.FromImage(RetBitMap)

            'get the longest word in the monstat headers
            LongestTickLabelLen = 0
            ' Reserves room on the right for the legend text, estimated at two units per
            ' character.
            For Each str As String In _StrataMonStatusHeaders(FirstStrata)
                If 2 * str.Length > LongestTickLabelLen Then LongestTickLabelLen = 2 * str.Length
            Next

            XBoundMin = -15
            YBoundMin = -15
            ' Example: a longest header of 10 characters gives 20, so x spans -15 to 133.
            XBoundMax = 110 + LongestTickLabelLen + 3
            YBoundMax = 120
            ' Pixels per unit. Example: 612 pixels over 152 units gives 4.03, which is used
            ' unrounded below, so the drawing fills the box.
            Dim XScale As Double = _PicBox.Width / (XBoundMax - XBoundMin)
            ' Scaled separately from X, so the chart stretches to fill the box rather than keeping
            ' its aspect ratio.
            Dim YScale As Double = _PicBox.Height / (YBoundMax - YBoundMin)

            'determine the max value for tick mark designation
            StepSize = 5 '<--- this could be dependent on max val, but that would make the y axis hard to read when drawn with other charts

            ' Starting MinVal at 0 keeps zero on the axis unless a value is negative; MaxVal is
            ' seeded from the first cell.
            MinVal = 0
            MaxVal = _StrataReportData(FirstStrata)(0, 0)
            For plot As Integer = 0 To _StrataMaxPlots(FirstStrata) - 1
                For i As Integer = 0 To _StrataMonStatusHeaders(FirstStrata).Length - 1
                    If _StrataReportData(FirstStrata)(plot, i) < MinVal Then MinVal = _StrataReportData(FirstStrata)(plot, i)
                    If _StrataReportData(FirstStrata)(plot, i) > MaxVal Then MaxVal = _StrataReportData(FirstStrata)(plot, i)
                Next
            Next

            ' A -999 minimum comes from missing-data cells rather than real values, so the axis
            ' still starts at zero.
            If MinVal = -999 Then MinVal = 0
            ' With equal extremes, AxisTickMarks is not called: both zero gives a fixed 0 to 100
            ' axis stepping by 20; otherwise the axis runs from 0 to that value in five steps.
            If MinVal = MaxVal Then
                If MaxVal = 0 Then
                    MaxVal = 100
                    CenterAxisTickValsAndNums(0) = 0
                    CenterAxisTickValsAndNums(1) = 100
                    CenterAxisTickValsAndNums(2) = 20
                Else
                    CenterAxisTickValsAndNums(0) = 0
                    CenterAxisTickValsAndNums(1) = MaxVal
                    CenterAxisTickValsAndNums(2) = MaxVal / StepSize
                End If
            Else
                ' Elements 0, 1 and 2 are read below as the axis start, end and step.
                CenterAxisTickValsAndNums = AxisTickMarks(MinVal, MaxVal, StepSize)
            End If

            ' Axis value per logical unit, since the axis is 100 units tall. Example: an axis from
            ' 0 to 50 gives 0.5, so a value of 20 becomes a 40-unit bar.
            DeltaTickMark = (CenterAxisTickValsAndNums(1) - CenterAxisTickValsAndNums(0)) / 100

            ' The negative y scale makes y grow upward; with the translation, the logical origin
            ' sits 15 units from the left and 15 from the bottom.
            grfx.ScaleTransform(CSng(XScale), CSng(-YScale))
            grfx.TranslateTransform(CShort(-XBoundMin), CShort(-YBoundMax))
            grfx.Clear(Color.White)

            grfx.DrawLine(pen, 0, 0, 0, 100) ' "y" axis
            grfx.DrawLine(pen, 0, 0, 110, 0) ' "x" axis

            'now the chart data 
            CellRect.X = 0
            ' All groups together span 100 units: each group has n bars, n one-unit spacers and
            ' one bar-width gap. Example: 3 plots of 4 columns gives (100-12)/15 = 5.87, rounded
            ' to 6.
            CellRect.Width = CInt((100 - _StrataMaxPlots(FirstStrata) * _StrataMonStatusHeaders(FirstStrata).Length) / (_StrataMaxPlots(FirstStrata) * (_StrataMonStatusHeaders(FirstStrata).Length + 1)))

            For plt As Integer = 0 To _StrataMaxPlots(FirstStrata) - 1
                ' If any one label, at two units per character, is wider than its group's bars and
                ' spacers, every plot label is rotated.
                If _StrataPlotHeaders(FirstStrata)(plt).Length * 2 > ((_StrataMonStatusHeaders(FirstStrata).Length + 1) * CellRect.Width) + ((_StrataMonStatusHeaders(FirstStrata).Length - 1) * 1) Then AdjacentPlotsNeedRotationQ = True
            Next

            For plt As Integer = 0 To _StrataMaxPlots(FirstStrata) - 1

                For i As Integer = 0 To _StrataMonStatusHeaders(FirstStrata).Length - 1

                    ' Advancing before drawing leaves a bar-width gap ahead of each group's first
                    ' bar; with the X += 1 below, adjacent bars sit one unit apart.
                    CellRect.X += CellRect.Width
                    CellRect.Y = 0

                    ' A missing cell is drawn as an asterisk over a zero-height bar, and its
                    ' status header gets a "* " prefix once for the legend; the First check stops
                    ' repeat prefixes across plots and repeat renders.
                    If _StrataReportData(FirstStrata)(plt, i) = -999 Then
                        CellRect.Height = 0
                        grfx.DrawString("*", DrawingFontForSplat, FontBrush, CellRect.X + CInt(CellRect.Width / 2), CellRect.Y)
                        SplatNeeded = True
                        If CStr(_StrataMonStatusHeaders(FirstStrata)(i).First) <> "*" Then _StrataMonStatusHeaders(FirstStrata)(i) = "* " & _StrataMonStatusHeaders(FirstStrata)(i)
                    Else
                        ' Height in logical units above the axis start; CInt rounds, so bar tops
                        ' snap to whole units.
                        CellRect.Height = CInt((_StrataReportData(FirstStrata)(plt, i) - CenterAxisTickValsAndNums(0)) / DeltaTickMark)
                    End If

                    Using hb As New HatchBrush(HatchStylesNineScale(i), Color.Black, Color.White)
                        grfx.FillRectangle(hb, CellRect)
                    End Using
                    grfx.DrawRectangle(pen, CellRect)

                    CellRect.X += 1
                Next
                ' Together with the next group's first advance, this leaves a gap of one bar width
                ' plus one unit between groups.
                CellRect.X += CellRect.Width
            Next

            ' Unflipped y keeps the text upright; y=0 is now the top of the axis, so a value is
            ' placed at 100 minus its height.
            grfx.ResetTransform()
            grfx.ScaleTransform(CSng(XScale), CSng(YScale))
            grfx.TranslateTransform(CShort(-XBoundMin), CShort(YBoundMax - 100)) '"tick mark" y axis
            Dim StartValue As Double = CenterAxisTickValsAndNums(0)
            Dim EndValue As Double = CenterAxisTickValsAndNums(1)
            Dim StepRate As Double = CenterAxisTickValsAndNums(2)
            Dim TickMark As Double
            ' Each label sits left of its tick, offset two units per character so it ends near the
            ' axis. Example: 0 to 50 by 10 draws six ticks.
            For TickMark = StartValue To EndValue Step StepRate
                grfx.DrawLine(pen, 0, 100 - CInt((TickMark - CenterAxisTickValsAndNums(0)) / DeltaTickMark), -1, 100 - CInt((TickMark - CenterAxisTickValsAndNums(0)) / DeltaTickMark))
                grfx.DrawString(TickMark.ToString, DrawingFont, FontBrush, -2 * TickMark.ToString.Length, 100 - CInt((TickMark - CenterAxisTickValsAndNums(0)) / DeltaTickMark))
            Next

            'plot header section
            For plt As Integer = 0 To _StrataMaxPlots(FirstStrata) - 1
                grfx.ResetTransform()
                grfx.ScaleTransform(CSng(XScale), CSng(YScale))
                grfx.TranslateTransform(CShort(-XBoundMin), CShort(YBoundMax - 100)) '"tick mark" y axis
                ' Rule just under the axis spanning each group's bars, using the same group pitch
                ' as the bar loop: (columns+1)*width + columns per plot, after the leading bar
                ' width.
                grfx.DrawLine(pen, _
                              (plt * (_StrataMonStatusHeaders(FirstStrata).Length + 1) * (CellRect.Width)) + (plt * _StrataMonStatusHeaders(FirstStrata).Length) + CellRect.Width, _
                              101, _
                              (plt * (_StrataMonStatusHeaders(FirstStrata).Length + 1) * (CellRect.Width)) + (plt * _StrataMonStatusHeaders(FirstStrata).Length) + CellRect.Width + (_StrataMonStatusHeaders(FirstStrata).Length * CellRect.Width) + ((_StrataMonStatusHeaders(FirstStrata).Length - 1) * 1), _
                              101)

                ' Rotated labels get a transform whose origin is the group's left edge just below
                ' the axis, so the 30-degree turn pivots there; the loop resets it for the next
                ' plot.
                If AdjacentPlotsNeedRotationQ = True Then
                    grfx.ResetTransform()
                    grfx.ScaleTransform(CSng(XScale), CSng(YScale))
                    grfx.TranslateTransform(CShort(-XBoundMin + ((plt * (_StrataMonStatusHeaders(FirstStrata).Length + 1) * (CellRect.Width)) + (plt * _StrataMonStatusHeaders(FirstStrata).Length) + CellRect.Width)), CShort(YBoundMax - 100 + 102)) '"tick mark" y axis
                    grfx.RotateTransform(30)
                    grfx.DrawString(_StrataPlotHeaders(FirstStrata)(plt), DrawingFont, FontBrush, 0, 0)
                Else
                    grfx.DrawString(_StrataPlotHeaders(FirstStrata)(plt), DrawingFont, FontBrush, (plt * (_StrataMonStatusHeaders(FirstStrata).Length + 1) * (CellRect.Width)) + (plt * _StrataMonStatusHeaders(FirstStrata).Length) + CellRect.Width, 102)
                End If
            Next

#Region " Draw Methods Headers"
            'text boxes for header information
            grfx.ResetTransform()
            grfx.ScaleTransform(CSng(XScale), CSng(YScale))
            grfx.TranslateTransform(CShort(-XBoundMin), CShort(YBoundMax - 100)) '"tick mark" y axis

            ' Header lines fill the 20-unit band above the axis top, 4 units apart; element 3
            ' becomes the axis title later, and element 4 is drawn only when it is not empty.
            grfx.DrawString("Project Unit_________" & _MethodHeaders(0), DrawingFontBold, FontBrush, 0, CShort(-(YBoundMax - 100)))
            grfx.DrawString("Summary Report____" & _MethodHeaders(1), DrawingFontBold, FontBrush, 0, CShort(-(YBoundMax - 100) + 4))
            grfx.DrawString("Report Attribute_____" & _MethodHeaders(2), DrawingFontBold, FontBrush, 0, CShort(-(YBoundMax - 100) + 8))
            If _MethodHeaders(4).Length > 0 Then grfx.DrawString("Species____________" & _MethodHeaders(4), DrawingFontBold, FontBrush, 0, CShort(-(YBoundMax - 100) + 12))
#End Region

            '"Splat" notice section
            MarginRect.X = 110
            ' One swatch per status column, 6 units apart, labelled with the text after the first
            ' hyphen; each header needs a hyphen, or indexing element 1 throws and the render
            ' returns Nothing.
            For attribute As Integer = 0 To _StrataMonStatusHeaders(FirstStrata).Length - 1
                MarginRect.Width = 2
                MarginRect.Height = 4
                MarginRect.Y = attribute * 6
                Using hb As New HatchBrush(HatchStylesNineScale(attribute), Color.Black, Color.White)
                    grfx.FillRectangle(hb, MarginRect)
                End Using
                grfx.DrawRectangle(pen, MarginRect)
                If Left(_StrataMonStatusHeaders(FirstStrata)(attribute), 1) = "*" Then
                    grfx.DrawString("* " & Split(_StrataMonStatusHeaders(FirstStrata)(attribute), "-")(1), DrawingFontForSplat, FontBrush, MarginRect.X + 3, (attribute * 6) + 1)
                Else
                    grfx.DrawString(Split(_StrataMonStatusHeaders(FirstStrata)(attribute), "-")(1), DrawingFontForSplat, FontBrush, MarginRect.X + 3, (attribute * 6) + 1)
                End If
            Next
            ' The footnote goes one slot below the last swatch.
            If SplatNeeded = True Then
                grfx.DrawString("*", DrawingFontForSplat, FontBrush, MarginRect.X, _StrataMonStatusHeaders(FirstStrata).Length * 6 + 4)
                grfx.DrawString("Missing Data", DrawingFontForSplat, FontBrush, MarginRect.X + 3, _StrataMonStatusHeaders(FirstStrata).Length * 6 + 4)
            End If

#Region " 4 liners "
            ' The title moves left past the tick labels, judged by the wider of the end and step
            ' values at two units per character, plus four.
            Dim NarrowestTickCharLen As Integer = Math.Max(CenterAxisTickValsAndNums(1).ToString.Length, CenterAxisTickValsAndNums(2).ToString.Length)
            grfx.ResetTransform()
            grfx.ScaleTransform(CSng(XScale), CSng(YScale))
            grfx.TranslateTransform(CShort(-XBoundMin - ((2 * NarrowestTickCharLen) + 4)), CShort(YBoundMax - 100 + 50 + _MethodHeaders(3).Length / 2))
            ' Turning -90 degrees makes the title read bottom to top along the axis.
            grfx.RotateTransform(-90)
            grfx.DrawString(_MethodHeaders(3), DrawingFont, FontBrush, 0, 0)
#End Region

            ' The Finally below releases only the Graphics object and the drawing tools; the
            ' bitmap passes to the caller.
            Return RetBitMap

        Catch ex As Exception
            ' The function then ends without a Return, so the caller gets Nothing.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            If grfx IsNot Nothing Then grfx.Dispose()
            pen.Dispose()
            DrawingFont.Dispose()
            DrawingFontBold.Dispose()
            DrawingFontForSplat.Dispose()
            FontBrush.Dispose()
        End Try

    End Function

#End Region

End Class
End Namespace
