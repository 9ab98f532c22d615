' Draws a grouped bar chart of per-stratum medians onto a bitmap sized to a picture box, with one
' hatched bar per monitoring status and confidence-interval whiskers. The constructor only stores
' the inputs, and GetChartBitmap does all the work. It first gathers the distinct status names to
' fix one hatch pattern per status. It then runs NonParametricStats.DescripStats once per stratum
' to find the y-range, and again per stratum to draw the bars. Finally it draws ticks, stratum
' labels, header lines, the legend and the axis title, in a chart space about 100 units high that
' is mapped to pixels by swapping Graphics transforms between steps. A value of -999 marks a
' missing median or an absent interval.
Option Explicit On
Option Strict On
Imports System.Drawing.Drawing2D
Imports PELTALIN.DataCapture.StatisticalAnalysis
Imports PELTALIN.DataCapture.StatisticsReports.AnalysisCalculations
Imports PELTALIN.ErrorModule
Namespace StatisticsReports.AnalysisCharts
Partial Public Class BarChartStrataMedian
    Inherits AnalysisChart

    ''' <summary>
    ''' Per-stratum plot data, passed to DescripStats together with the stratum's maximum plot
    ''' count.
    ''' </summary>
    Dim _StrataPlots As Dictionary(Of String, Integer())
    ''' <summary>
    ''' Significance level kept as text; it is parsed as Double for the axis title and passed to
    ''' DescripStats unchanged.
    ''' </summary>
    Dim _Alpha As String
    ''' <summary>
    ''' Per-stratum matrix of report values, keyed by stratum header like the other dictionaries and
    ''' fed to DescripStats.
    ''' </summary>
    Dim _StrataReportData As Dictionary(Of String, Double(,))

    'Summary Stats
    Dim _Median As Double()
    ''' <summary>
    ''' These and _Median are shared buffers that are reallocated and refilled for each stratum.
    ''' Index k matches that stratum's k-th status, and -999 in _Median or _CIlow marks a missing
    ''' median or no interval.
    ''' </summary>
    Dim _CIlow As Double()
    Dim _CIup As Double()
    Dim _CILevel As Double()

    ''' <summary>
    ''' Only stores the arguments, several of them into fields of AnalysisChart. Every dictionary
    ''' must hold a key for each entry of StrataHeaders, because GetChartBitmap indexes them without
    ''' checks.
    ''' </summary>
    Sub New(ByRef PicBox As PictureBox, ByVal MethodHeaders() As String, ByVal StrataHeaders() As String, ByVal StrataMonStatusHeaders As Dictionary(Of String, String()), _
            ByVal StrataPlotHeaders As Dictionary(Of String, String()), ByVal StrataMaxPlots As Dictionary(Of String, Integer), _
            ByVal StrataPlots As Dictionary(Of String, Integer()), ByVal Alpha As String, ByVal StrataReportData As Dictionary(Of String, Double(,)))

        Try
            _PicBox = PicBox
            _MethodHeaders = MethodHeaders
            _StrataHeaders = StrataHeaders
            _StrataMonStatusHeaders = StrataMonStatusHeaders
            _StrataPlotHeaders = StrataPlotHeaders
            _StrataMaxPlots = StrataMaxPlots
            _StrataPlots = StrataPlots
            _Alpha = Alpha
            _StrataReportData = StrataReportData
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns Nothing when any step inside the Try throws, after logging the exception. On success
    ''' the caller owns the returned bitmap, while the graphics, pen, fonts and brush are disposed
    ''' in Finally.
    ''' </summary>
    Public Overrides Function GetChartBitmap() As Bitmap
        'Bitmap for Chart                
        Dim MonStatBitMap As Bitmap
        Dim g As Graphics = Nothing
        'X and Y-coordinate gridlines.
        Dim axisPen As New Pen(Color.Black, CSng(-1))
        'Tick Mark Numbers
        Dim MedianFont As Font = New Font("Arial", 2, FontStyle.Regular)
        'Header Labels
        Dim HeaderFont As Font = New Font("Arial", 2, FontStyle.Bold)
        'Status Labels
        Dim MonStatusMedianFont As Font = New Font("Arial", 2, FontStyle.Regular)
        'Rare Events Label
        Dim RareFont As Font = New Font("Arial", 2, FontStyle.Bold)
        'Font Brush Black
        Dim b As SolidBrush = New SolidBrush(Color.Black)

        'Is a stratum title wider than its bars?
        Dim StratumXOutOfBounds As Boolean = False
        'Is there a cover class with only 1 plot
        Dim SingleStratum As Boolean = False

        'Loop Variables
        Dim i, k As Integer

        'Axis Minimum
        Dim XminAxis, YminAxis As Double
        'Axis Maximum
        Dim XmaxAxis, YmaxAxis As Double
        'Ratio between Picture Box and chart coordinates
        Dim XCoordinateScale, YCoordinateScale As Double
        'AxisTickMarks
        Dim YAxis(3), YmultiplierAxis As Double

        Dim AxisLabelLength As Integer
        ' Holds, per stratum, the x of the left edge of the stratum's first bar, later used for
        ' its underline and label.
        Dim BarXCenter(_StrataHeaders.Length) As Integer
        'Colors for the cover categories
        Dim ColorList() As HatchStyle = {HatchStyle.Percent10, HatchStyle.Percent25, HatchStyle.Percent40, HatchStyle.Percent60, HatchStyle.Percent75, _
                                         HatchStyle.Percent20, HatchStyle.Percent30, HatchStyle.Percent50, HatchStyle.Percent70, HatchStyle.Percent80}
        ' Maps each distinct status name to its hatch pattern; MonStatOrder keeps the same names
        ' in sorted order, so legend row i uses ColorList(i).
        Dim MonStatColors As New Dictionary(Of String, HatchStyle)
        Dim MonStatOrder As New List(Of String)

        'Summary Stats
        Dim MediansCalc As New NonParametricStats
        Dim MissingData As Boolean = False
        Dim CIlevelOut As String

        ' Built before the Try, so a non-numeric alpha throws to the caller instead of being
        ' logged. For example, alpha 0.05 gives (1 - 0.05) * 100 = 95.
        CIlevelOut = _MethodHeaders(3) + " ( Median and " + ((1 - Double.Parse(_Alpha)) * 100).ToString + "% CI )"

        Try
            'Sets bitmap to the image box dimensions.
            MonStatBitMap = New Bitmap(_PicBox.Width, _PicBox.Height)
            'Creates the drawing surface.
            g = Graphics.FromImage(MonStatBitMap)

            'Find the highest number of monstats of all the cover class.

            'This counts the total number of mon stats.
            Dim counter As Integer = 0
            ' Collects status names from all strata without duplicates, so a status shared by
            ' several strata gets one pattern and one legend row.
            Dim allmonstats As New List(Of String)
            For EachStratum As Integer = 0 To _StrataHeaders.Length - 1
                For EachMonStatus As Integer = 0 To _StrataMonStatusHeaders(_StrataHeaders(EachStratum)).Length - 1
                    If Not allmonstats.Contains(_StrataMonStatusHeaders(_StrataHeaders(EachStratum))(EachMonStatus)) Then
                        allmonstats.Add(_StrataMonStatusHeaders(_StrataHeaders(EachStratum))(EachMonStatus))
                        counter += 1
                    End If
                Next
            Next
            ' Sorting makes the pattern assignment independent of the order of the strata.
            allmonstats.Sort()

            'This adds the monstat and color pattern to the lists.
            counter = 0
            ' counter ends equal to the number of distinct statuses. ColorList has ten patterns,
            ' so an eleventh status indexes past it and the Catch below returns Nothing.
            For Each element As String In allmonstats
                If Not MonStatColors.ContainsKey(element) Then
                    MonStatColors.Add(element, ColorList(counter))
                    MonStatOrder.Add(element)
                    counter += 1
                End If
            Next

            'Set Max Width of the cover class title and monstat title
            Dim MaxStratumTitleLength As Integer = 0
            ' Text widths are estimated at 2 chart units per character, matching the size-2 fonts.
            ' The longest status name sizes the legend column, and the longest stratum name
            ' decides whether labels must be rotated.
            Dim MaxCoverClassTitleLength As Integer = 0
            For i = 0 To _StrataHeaders.Length - 1
                Dim MonStats() As String = _StrataMonStatusHeaders(_StrataHeaders(i))
                'Sets the Longest monstat name
                For Each MonStatus As String In MonStats
                    If 2 * MonStatus.Length > MaxStratumTitleLength Then
                        MaxStratumTitleLength = 2 * MonStatus.Length
                    End If
                Next
                'Sets the longest stratum name
                If 2 * _StrataHeaders(i).Length > MaxCoverClassTitleLength Then
                    MaxCoverClassTitleLength = 2 * _StrataHeaders(i).Length
                End If
            Next
            'Sets default spacing
            If MaxStratumTitleLength < 46 Then
                ' The legend column is at least 46 units wide.
                MaxStratumTitleLength = 46
            End If

            'Sets up Coordinates to translate into pixels.
            XminAxis = -15
            YminAxis = -15
            ' The plot spans x 0 to 110 followed by the legend column plus 3 units, and y 0 to 100
            ' plus 20 units of header space, with a 15-unit margin on the low side of each axis.
            ' For example, a width of 870 with a 46-unit legend gives 870 / (159 + 15) = 5 pixels
            ' per unit.
            XmaxAxis = (110 + MaxStratumTitleLength + 3)
            YmaxAxis = (100 + 20)
            XCoordinateScale = _PicBox.Width / (XmaxAxis - XminAxis)
            YCoordinateScale = _PicBox.Height / (YmaxAxis - YminAxis)
            'AxisTickMarks
            Dim DefaultNumTicks As Double = 5

            Dim YMin, YMax As Double
            YMin = 0
            YMax = 0
            ' This first pass only finds the y-range over all strata; both bounds start at 0, so
            ' the axis always includes zero.
            For i = 0 To _StrataHeaders.Length - 1

                Dim Errors As Boolean = False

                ' Arrays are one longer than the status count because ReDim takes an upper bound.
                ReDim _Median(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CIlow(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CIup(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CILevel(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)

                If Not Errors Then
                    MediansCalc.DescripStats(_StrataMaxPlots(_StrataHeaders(i)), _StrataPlots(_StrataHeaders(i)), _StrataMonStatusHeaders(_StrataHeaders(i)).Length, _Alpha, _
                                            _StrataReportData(_StrataHeaders(i)), _Median, _CIlow, _CIup, _CILevel)
                End If
                For k = 0 To _StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1

                    ' Without an interval, the median alone sets the range. A -999 median is
                    ' excluded from the minimum and can never raise the maximum above its starting
                    ' 0.
                    If _CIlow(k) = -999 Then
                        If _Median(k) < YMin AndAlso _Median(k) <> -999 Then
                            YMin = _Median(k)
                        End If
                        If _Median(k) > YMax Then
                            YMax = _Median(k)
                        End If
                    Else
                        If _CIlow(k) < YMin Then
                            YMin = _CIlow(k)
                        End If
                        If _CIup(k) > YMax Then
                            YMax = _CIup(k)
                        End If
                    End If
                Next
            Next
            ' Both bounds start at 0 and only move outward, so equality means every value was zero
            ' or missing. In that case a fixed 0 to 100 axis stepping by 20 is used.
            If YMin = YMax Then
                If YMax = 0 Then
                    YMax = 100
                    YAxis(0) = 0
                    YAxis(1) = 100
                    YAxis(2) = 20
                Else
                    YAxis(0) = 0
                    YAxis(1) = YMax
                    YAxis(2) = YMax / DefaultNumTicks
                End If
            Else
                ' The AxisTickMarks result is read below as lower bound, upper bound and step.
                YAxis = AxisTickMarks(YMin, YMax, DefaultNumTicks)
            End If
            ' Data units per chart unit over the 100-unit plot height. For example, an axis of 0
            ' to 50 gives 0.5, so a median of 20 draws a bar 40 units high.
            YmultiplierAxis = (YAxis(1) - YAxis(0)) / 100

            'Draws the y axis
            g.ScaleTransform(CSng(XCoordinateScale), CSng(-YCoordinateScale))
            ' The negative y scale together with a shift of -120 puts chart y 0 120 units below
            ' the top of the bitmap and makes y grow upward. Bars are therefore drawn from y 0
            ' with positive heights.
            g.TranslateTransform(CShort(-XminAxis), CShort(-YmaxAxis))
            g.Clear(Color.White)
            g.DrawLine(axisPen, 0, 0, 0, 100)
            g.DrawLine(axisPen, 0, 0, 110, 0)

            'Draws the bars on the bar chart.         
            Dim ThisBar As New Rectangle
            ThisBar.X = 0
            ' Leaves a one-unit gap after each bar and one bar width between strata. For example,
            ' 3 strata and 4 statuses give (100 - 12) / (3 * 5) = 5.87, rounded to 6.
            ThisBar.Width = CInt((100 - (_StrataHeaders.Length * counter)) / (_StrataHeaders.Length * (counter + 1)))
            For i = 0 To _StrataHeaders.Length - 1

                'Gets the Max Title Length
                If MaxCoverClassTitleLength > ((_StrataMonStatusHeaders(_StrataHeaders(i)).Length * ThisBar.Width) + ((_StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1) * 1) + ThisBar.Width) Then
                    ' Set when a stratum's name is wider than its n bars, n - 1 gaps and one
                    ' spacer; once set, every stratum label is drawn rotated.
                    StratumXOutOfBounds = True
                End If

                Dim Errors As Boolean = False

                ' Each bar advances X by one width before it is drawn, so this value is the left
                ' edge of the stratum's first bar, not a center.
                BarXCenter(i) = ThisBar.X + ThisBar.Width

                ' Statistics are recomputed because the shared buffers still hold the last stratum
                ' from the first pass.
                ReDim _Median(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CIlow(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CIup(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)
                ReDim _CILevel(_StrataMonStatusHeaders(_StrataHeaders(i)).Length)

                If Not Errors Then
                    MediansCalc.DescripStats(_StrataMaxPlots(_StrataHeaders(i)), _StrataPlots(_StrataHeaders(i)), _StrataMonStatusHeaders(_StrataHeaders(i)).Length, _Alpha, _
                                            _StrataReportData(_StrataHeaders(i)), _Median, _CIlow, _CIup, _CILevel)
                End If


                For k = 0 To _StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1

                    ThisBar.X += ThisBar.Width
                    ThisBar.Y = 0
                    'Marks missing data with an asterisk
                    If _Median(k) = -999 Then
                        ThisBar.Height = 0
                        ' A missing median draws no bar, only an asterisk at the bar's center on
                        ' the baseline.
                        g.DrawString("*", MonStatusMedianFont, b, ThisBar.X + CInt(ThisBar.Width / 2), ThisBar.Y)
                        MissingData = True

                        If Not _StrataMonStatusHeaders(_StrataHeaders(i))(k).First = "*" Then
                            ' Rewrites the caller's status array in place, and the check keeps
                            ' repeated renders from stacking prefixes. On the next render the
                            ' prefixed name is collected as a separate status.
                            _StrataMonStatusHeaders(_StrataHeaders(i))(k) = "* " + _StrataMonStatusHeaders(_StrataHeaders(i))(k)
                        End If

                    Else
                        ' Height is measured from the axis minimum, so a negative axis start lifts
                        ' every bar.
                        ThisBar.Height = CInt((_Median(k) - YAxis(0)) / YmultiplierAxis)
                        Using BarBrush As New HatchBrush(MonStatColors(_StrataMonStatusHeaders(_StrataHeaders(i))(k)), Color.Black, Color.White)
                            g.FillRectangle(BarBrush, ThisBar)
                        End Using
                        g.DrawRectangle(axisPen, ThisBar)
                    End If

                    'Draws Whiskers on chart.
                    If _CIlow(k) <> -999 Then

                        'If low CI is less than 0, reset it to 0.
                        If _CIlow(k) < 0.0 Then
                            ' A negative lower bound is written back into the shared buffer as 0
                            ' before the whisker is drawn.
                            _CIlow(k) = 0.0
                        End If
                        g.DrawLine(axisPen, ThisBar.X + CInt(ThisBar.Width / 2), CInt((_CIlow(k) - YAxis(0)) / YmultiplierAxis), ThisBar.X + CInt(ThisBar.Width / 2), _
                                    CInt((_CIup(k) - YAxis(0)) / YmultiplierAxis))
                    Else

                        ' With no interval, an X marks the median height; the legend explains it
                        ' as N = 1 whenever the median exists.
                        g.DrawString("X", RareFont, b, ThisBar.X + CInt(ThisBar.Width / 2), CInt((_Median(k) - YAxis(0)) / YmultiplierAxis))
                        If Not _Median(k) = -999 Then
                            SingleStratum = True
                        End If
                    End If

                    ' One-unit gap between the bars of a stratum; the step after the loop adds one
                    ' bar width between strata.
                    ThisBar.X = ThisBar.X + 1

                Next
                ThisBar.X = ThisBar.X + ThisBar.Width
            Next
            g.ResetTransform()
            'Scale from X and Y coordinated to make chart.
            g.ScaleTransform(CSng(XCoordinateScale), CSng(YCoordinateScale))
            ' The positive y scale with a shift of 20 flips the frame so that y grows downward.
            ' The plot baseline now sits at y 100 and the header band at y -20 to 0, so text comes
            ' out upright.
            g.TranslateTransform(CShort(-XminAxis), CShort(YmaxAxis - 100))

            'Draws Y-Axis tick marks
            Dim y As Double
            ' Tick lines extend 1 unit left of the axis, and labels are pushed left by 2 units per
            ' character so they end near the axis.
            For y = YAxis(0) To YAxis(1) Step YAxis(2)
                g.DrawLine(axisPen, 0, 100 - CInt((y - YAxis(0)) / YmultiplierAxis), -1, _
                100 - CInt((y - YAxis(0)) / YmultiplierAxis))
                g.DrawString(y.ToString, MedianFont, b, -2 * (y.ToString.Length), _
                              100 - CInt((y - YAxis(0)) / YmultiplierAxis))
            Next

            'Draws the labels of the different Strats
            For i = 0 To _StrataHeaders.Length - 1
                g.ResetTransform()
                'Scale from X and Y coordinated to make chart.
                g.ScaleTransform(CSng(XCoordinateScale), CSng(YCoordinateScale))
                g.TranslateTransform(CShort(-XminAxis), CShort(YmaxAxis - 100))
                ' Underlines the stratum's bars just below the baseline, from its first bar's left
                ' edge across n bars and n - 1 gaps.
                g.DrawLine(axisPen, BarXCenter(i), 101, BarXCenter(i) + (ThisBar.Width * _StrataMonStatusHeaders(_StrataHeaders(i)).Length) + ((_StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1) * 1), _
                                101)
                If StratumXOutOfBounds Then
                    g.ResetTransform()
                    'Scale from X and Y coordinated to make chart.
                    g.ScaleTransform(CSng(XCoordinateScale), CSng(YCoordinateScale))
                    ' Moves the origin to the label start so the 22.5 degree rotation turns the
                    ' text about that point.
                    g.TranslateTransform(CShort(-XminAxis + BarXCenter(i)), CShort(YmaxAxis - 100 + 102))
                    g.RotateTransform(22.5!)
                    g.DrawString(_StrataHeaders(i), MedianFont, b, 0, 0)
                Else
                    g.DrawString(_StrataHeaders(i), MedianFont, b, CSng(BarXCenter(i)), 102)
                End If
            Next

            'Draws the title of the chart.
            g.ResetTransform()
            'Scale from X and Y coordinated to make chart.
            g.ScaleTransform(CSng(XCoordinateScale), CSng(YCoordinateScale))
            g.TranslateTransform(CShort(-XminAxis), CShort(YmaxAxis - 100))

            'Draws Various labels
            g.DrawString("Project Unit_________" + _MethodHeaders(0), HeaderFont, b, 0, CShort(-(YmaxAxis - 100)))
            g.DrawString("Summary Report____" + _MethodHeaders(1), HeaderFont, b, 0, CShort(-(YmaxAxis - 100) + 4))
            g.DrawString("Report Attribute_____" + _MethodHeaders(2), HeaderFont, b, 0, CShort(-(YmaxAxis - 100) + 8))
            If _MethodHeaders(4).Length > 0 Then
                g.DrawString("Species____________" + _MethodHeaders(4), HeaderFont, b, 0, CShort(-(YmaxAxis - 100) + 12))
            End If

            'Draws the legend.
            Dim LegendBar As New Rectangle
            LegendBar.X = 110
            ' Legend row i uses ColorList(i), which matches the bar pattern because MonStatColors
            ' assigned patterns in MonStatOrder order.
            For i = 0 To counter - 1
                LegendBar.Width = 2
                LegendBar.Height = 4
                LegendBar.Y = i * 6
                Using LegendBrush As New HatchBrush(ColorList(i), Color.Black, Color.White)
                    g.FillRectangle(LegendBrush, LegendBar)
                End Using
                g.DrawRectangle(axisPen, LegendBar)
                If Left(MonStatOrder(i), 1) = "*" Then
                    ' Shows only the text after the first hyphen of the status name, keeping any
                    ' asterisk marker. A name without a hyphen makes Split(...)(1) throw.
                    g.DrawString("* " & Split(MonStatOrder(i), "-")(1), MonStatusMedianFont, b, LegendBar.X + 3, i * 6 + 1)
                Else
                    g.DrawString(Split(MonStatOrder(i), "-")(1), MonStatusMedianFont, b, LegendBar.X + 3, i * 6 + 1)
                End If
            Next

            'Draws the single status 
            If SingleStratum Then
                ' Placed just below the last legend row, since rows are 6 units apart.
                g.DrawString("X  N = 1, no CI calculated", MonStatusMedianFont, b, LegendBar.X, counter * 6 + 1)
            End If
            If MissingData Then
                ' Offset by 8 units per status; with 4 statuses this note sits at 36 while the N =
                ' 1 note sits at 25.
                g.DrawString("*", MonStatusMedianFont, b, LegendBar.X, counter * 8 + 4)
                g.DrawString("Missing Data", MonStatusMedianFont, b, LegendBar.X + 3, counter * 8 + 4)
            End If

            'Axis Title
            'AxisLabelLength is the largest width (Max Value Length on the axis.)
            AxisLabelLength = System.Math.Max(YAxis(1).ToString.Length, YAxis(2).ToString.Length)
            g.ResetTransform()
            'Scale from X and Y coordinated to make chart.
            g.ScaleTransform(CSng(XCoordinateScale), CSng(YCoordinateScale))
            ' Moves left of the widest tick label (2 units per character plus 4) and down by half
            ' the title's character count from the plot's middle. The -90 degree rotation makes
            ' the title read bottom to top.
            g.TranslateTransform(CShort(-XminAxis - ((2 * AxisLabelLength) + 4)), CShort(YmaxAxis - 100 + 50 + CIlevelOut.Length / 2))
            g.RotateTransform(-(90)) 'Value is in degrees.
            g.DrawString(CIlevelOut, MedianFont, b, 0, 0)

            Return MonStatBitMap
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            If g IsNot Nothing Then g.Dispose()
            axisPen.Dispose()
            MedianFont.Dispose()
            HeaderFont.Dispose()
            MonStatusMedianFont.Dispose()
            RareFont.Dispose()
            b.Dispose()
        End Try

    End Function

End Class
End Namespace
