' Renders a bar chart of per-stratum means with confidence intervals onto a bitmap sized to a
' picture box. The constructor only stores the headers, plot lists, alpha and report data, and
' GetChartBitmap does all the work. It calls ParametricStats.DescripStats once per stratum to size
' the value axis, then again per stratum while drawing the bars. Bars are grouped by stratum, with
' one bar per monitoring status, and each distinct status across all strata gets a hatch pattern
' that the bars and the legend share. Drawing uses a logical space whose plot area is 100 units
' high, switching between a y-up transform for the bars and a y-down one for text.
Imports PELTALIN.DataCapture.StatisticsReports.AnalysisCalculations
Imports PELTALIN.ErrorModule
Namespace StatisticsReports.AnalysisCharts

    Partial Public Class BarChartStrataMean
        Inherits AnalysisChart

        ''' <summary>
        ''' Per-stratum plot lists keyed by stratum header, passed unchanged to DescripStats.
        ''' </summary>
        Private _StrataPlots As Dictionary(Of String, Integer())
        ''' <summary>
        ''' Significance level kept as text; it is parsed with Double.Parse for the title and passed
        ''' as-is to DescripStats.
        ''' </summary>
        Private _Alpha As String
        ''' <summary>
        ''' Per-stratum data matrix keyed by stratum header, which is the input DescripStats
        ''' summarizes.
        ''' </summary>
        Private _StrataReportData As Dictionary(Of String, Double(,))
        ''' <summary>
        ''' Output buffers that DescripStats fills for one stratum at a time, one slot per
        ''' monitoring status; -999 in a slot marks a value that was not computed.
        ''' </summary>
        Private _Mean As Double()
        Private _SDev As Double()
        Private _CILow As Double()
        Private _CIUp As Double()

        ''' <summary>
        ''' Stores every argument by reference without copying, so the status header arrays that
        ''' GetChartBitmap edits later belong to the caller. Any exception is logged and swallowed,
        ''' which can leave the object partly set.
        ''' </summary>
        Public Sub New(ByRef PicBox As PictureBox, ByVal MethodHeaders() As String, ByVal StrataHeaders() As String, ByVal StrataMonStatusHeaders As Dictionary(Of String, String()), ByVal StrataPlotHeaders As Dictionary(Of String, String()), ByVal StrataMaxPlots As Dictionary(Of String, Integer), ByVal StrataPlots As Dictionary(Of String, Integer()), ByVal Alpha As String, ByVal StrataReportData As Dictionary(Of String, Double(,)))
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
        ''' Returns a new bitmap that the caller owns. It returns Nothing if anything throws,
        ''' because the function value is preset to Nothing and the Catch only logs. Every other
        ''' GDI+ object is disposed in Finally.
        ''' </summary>
        Public Overrides Function GetChartBitmap() As Bitmap
            GetChartBitmap = Nothing
            Dim g As Graphics = Nothing
            Dim pen As Pen = Nothing
            Dim fontSmall As Font = Nothing
            Dim fontBold As Font = Nothing
            Dim s2 As Font = Nothing
            Dim XFont As Font = Nothing
            Dim fontBrush As SolidBrush = Nothing
            Try
                Dim chart As Bitmap
                pen = New Pen(Color.Black, -1)
                ' Font sizes are tiny because all text is drawn through the scale transform, which
                ' enlarges it in proportion to the picture box.
                fontSmall = New Font("Arial", 2, FontStyle.Regular)
                fontBold = New Font("Arial", 2, FontStyle.Bold)
                s2 = New Font("Arial", 2, FontStyle.Regular)
                XFont = New Font("Arial", 2, FontStyle.Bold)
                fontBrush = New SolidBrush(Color.Black)
                Dim rect As Rectangle
                Dim Rotate270 As Boolean = False
                Dim CIpresent As Boolean = False
                Dim orgX As Double
                Dim orgY As Double
                Dim maxX As Double
                Dim maxY As Double
                Dim scaleX As Double
                Dim scaleY As Double
                Dim xTicks(3) As Double
                Dim yTicks As Double
                Dim tickLength As Integer
                Dim maxNumLabelLength As Integer
                Dim maxNumChars As Integer
                Dim XLabelPosition(_StrataHeaders.Length) As Integer
                Dim xlabelLength As Integer
                Dim ReportTitle As String
                ' An alpha of 0.05 gives 95, so the title ends "( Mean and 95% CI )".
                ' _MethodHeaders must hold at least five entries because indexes 0 to 4 are read.
                Dim AlphaName As String = CStr((1 - Double.Parse(_Alpha)) * 100)
                ReportTitle = _MethodHeaders(3) & " " & "( Mean and " & AlphaName & "% CI )"
                ' There are ten patterns, so an eleventh distinct status indexes past the end and
                ' the chart comes back as Nothing.
                Dim ColorArray() As System.Drawing.Drawing2D.HatchStyle = New System.Drawing.Drawing2D.HatchStyle() {System.Drawing.Drawing2D.HatchStyle.Percent10 _
        , System.Drawing.Drawing2D.HatchStyle.Percent25, System.Drawing.Drawing2D.HatchStyle.Percent40, System.Drawing.Drawing2D.HatchStyle.Percent60, System.Drawing.Drawing2D.HatchStyle.Percent75 _
        , System.Drawing.Drawing2D.HatchStyle.Percent20, System.Drawing.Drawing2D.HatchStyle.Percent30, System.Drawing.Drawing2D.HatchStyle.Percent50, System.Drawing.Drawing2D.HatchStyle.Percent70 _
        , System.Drawing.Drawing2D.HatchStyle.Percent80}
                Dim MissingDatapresent As Boolean = False
                Dim ColorPatternDic As Dictionary(Of String, Drawing2D.HatchStyle) = New Dictionary(Of String, Drawing2D.HatchStyle)
                Dim MonitoringStatusSort As List(Of String) = New List(Of String)
                Dim DescripStatslocal As AnalysisCalculations.ParametricStats = New AnalysisCalculations.ParametricStats

                chart = New Bitmap(_PicBox.Width, _PicBox.Height)
                g = Graphics.FromImage(chart)

                Dim statusCount As Integer = 0
                Dim MonitoringStatus As List(Of String) = New List(Of String)
                ' Gathers the distinct status labels across all strata. Sorting them makes each
                ' status get the same pattern whichever stratum lists it first.
                For i As Integer = 0 To _StrataHeaders.Length - 1
                    For j As Integer = 0 To _StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1
                        If Not MonitoringStatus.Contains(_StrataMonStatusHeaders(_StrataHeaders(i))(j)) Then
                            MonitoringStatus.Add(_StrataMonStatusHeaders(_StrataHeaders(i))(j))
                            statusCount = statusCount + 1
                        End If
                    Next
                Next
                MonitoringStatus.Sort()
                ' The list is already distinct, so the recount ends equal to
                ' MonitoringStatus.Count. Pattern i in ColorArray therefore belongs to
                ' MonitoringStatusSort(i), which the legend relies on.
                statusCount = 0
                For c As Integer = 0 To MonitoringStatus.Count - 1
                    If Not ColorPatternDic.ContainsKey(MonitoringStatus(c)) Then
                        ColorPatternDic.Add(MonitoringStatus(c), ColorArray(statusCount))
                        MonitoringStatusSort.Add(MonitoringStatus(c))
                        statusCount = statusCount + 1
                    End If
                Next
                'determine maxNumLabelLength & maxNumChars
                maxNumLabelLength = 0
                maxNumChars = 0
                For i As Integer = 0 To _StrataHeaders.Length - 1
                    Dim StrataLabels As String() = _StrataMonStatusHeaders(_StrataHeaders(i))
                    For Each Label As String In StrataLabels
                        ' Text width is estimated at two logical units per character.
                        If 2 * Label.Length > maxNumLabelLength Then
                            maxNumLabelLength = 2 * Label.Length
                        End If
                    Next
                    If 2 * _StrataHeaders(i).Length > maxNumChars Then
                        maxNumChars = 2 * _StrataHeaders(i).Length
                    End If
                Next
                ' The legend column gets at least 46 units to the right of the 110-unit plot. With
                ' that minimum, maxX is 159 and x spans 174 units, so an 870-pixel box gives
                ' scaleX 5. The y range always spans 135 units.
                If maxNumLabelLength < 46 Then maxNumLabelLength = 46
                orgX = -15
                orgY = -15
                maxX = 110 + maxNumLabelLength + 3
                maxY = 120
                scaleX = _PicBox.Width / (maxX - orgX)
                scaleY = _PicBox.Height / (maxY - orgY)
                tickLength = 5
                ' Both start at 0, so the axis always includes zero: Minimum never rises above 0
                ' and Maximum never drops below it.
                Dim Minimum As Double = 0
                Dim Maximum As Double = 0
                For i As Integer = 0 To _StrataHeaders.Length - 1
                    'check whether meg,min,var, etc... statistics have already been instantiated
                    ' IMPORTANT:  The flag will be used to force the code to use the old DescripStats function.
                    ' Must be used until we ported the new Descrip stats to VB since I changed it to eliminate plots with
                    ' Status other than Complete.  For non-removal methods should be an issue for the Means plot.
                    Dim ReDoStats As Boolean = False
                    ' Each buffer holds one slot more than the status count. They are rebuilt for
                    ' every stratum because DescripStats fills them for one stratum only.
                    _Mean = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _SDev = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _CILow = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _CIUp = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}

                    ' ReDoStats is never set True here, so DescripStats always runs.
                    If Not ReDoStats Then
                        DescripStatslocal.DescripStats(_StrataMaxPlots(_StrataHeaders(i)), _StrataPlots(_StrataHeaders(i)), _StrataMonStatusHeaders(_StrataHeaders(i)).Length, _Alpha, _StrataReportData(_StrataHeaders(i)), _Mean, _SDev, _CILow, _CIUp)
                    End If
                    For j As Integer = 0 To _StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1
                        ' The range uses the interval bounds where they exist and otherwise the
                        ' mean, skipping -999 sentinels.
                        If _CILow(j) = -999 Then
                            If _Mean(j) <> -999 AndAlso _Mean(j) < Minimum Then Minimum = _Mean(j)
                            If _Mean(j) <> -999 AndAlso _Mean(j) > Maximum Then Maximum = _Mean(j)
                        Else
                            If _CILow(j) < Minimum Then Minimum = _CILow(j)
                            If _CIUp(j) > Maximum Then Maximum = _CIUp(j)
                        End If
                    Next
                Next
                ' Set up the ticks on the y and x axes.
                If Minimum = Maximum Then
                    ' Given the starting values, Minimum equals Maximum only when both are 0. In
                    ' that case the axis defaults to 0 to 100 in steps of 20.
                    If Maximum = 0 Then
                        Maximum = 100
                        xTicks(0) = 0
                        xTicks(1) = 100
                        xTicks(2) = 20
                    Else
                        xTicks(0) = 0
                        xTicks(1) = Maximum
                        xTicks(2) = Maximum / tickLength
                    End If
                Else
                    ' xTicks holds the low end, the high end and the step of the value axis.
                    xTicks = AxisTickMarks(Minimum, Maximum, tickLength)
                End If
                ' This is the value per logical unit of the 100-unit plot height. For example, 0
                ' to 50 gives 0.5, so a mean of 20 draws a bar 40 units tall.
                yTicks = (xTicks(1) - xTicks(0)) / 100
                'now draw it!
                g.ScaleTransform(scaleX, -scaleY)
                ' With the negated y scale and prepended transforms, a point lands at pixel
                ' ((x+15)*scaleX, (120-y)*scaleY). So y grows upward, y 0 sits 15 units above the
                ' bottom edge, and y 100 sits 20 units below the top.
                g.TranslateTransform(-orgX, -maxY)
                g.Clear(Color.White)
                g.DrawLine(pen, 0, 0, 0, 100)
                g.DrawLine(pen, 0, 0, 110, 0)
                rect.X = 0
                ' Shares the 100 units among the bars, the 1-unit gaps and a one-bar gap per
                ' stratum, using the overall status count. For example, 2 strata and 3 statuses
                ' give (100-6)/(2*4) = 11.75, rounded to 12.
                rect.Width = CInt(((100 - _StrataHeaders.Length * (statusCount)) / (_StrataHeaders.Length * (statusCount + 1))))
                For i As Integer = 0 To _StrataHeaders.Length - 1
                    ' Tilts every stratum label if any header's estimated width exceeds its
                    ' group's bars, gaps and one spare bar width.
                    If maxNumChars > (_StrataMonStatusHeaders(_StrataHeaders(i)).Length * rect.Width + (_StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1) * 1 + rect.Width) Then Rotate270 = True
                    Dim ReDoStats As Boolean = False
                    ' Records where this group's first bar starts, because the inner loop advances
                    ' by one width before it draws.
                    XLabelPosition(i) = rect.X + rect.Width
                    ' Statistics are recomputed because the first pass left only the last
                    ' stratum's results in the shared buffers.
                    _Mean = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _SDev = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _CILow = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}
                    _CIUp = New Double(_StrataMonStatusHeaders(_StrataHeaders(i)).Length) {}

                    If Not ReDoStats Then
                        DescripStatslocal.DescripStats(_StrataMaxPlots(_StrataHeaders(i)), _StrataPlots(_StrataHeaders(i)), _StrataMonStatusHeaders(_StrataHeaders(i)).Length, _Alpha, _StrataReportData(_StrataHeaders(i)), _Mean, _SDev, _CILow, _CIUp)
                    End If

                    For j As Integer = 0 To _StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1
                        rect.X = rect.X + rect.Width
                        rect.Y = 0
                        ' A missing mean draws a flat bar marked with an asterisk.
                        If _Mean(j) = -999 Then
                            rect.Height = 0
                            g.DrawString("*", s2, fontBrush, rect.X + (rect.Width / 2), rect.Y)
                            MissingDatapresent = True
                            ' The prefix is written into the caller's status array. The
                            ' first-character check stops a second "* " when the chart is drawn
                            ' again. On that later call the marked label is collected as its own
                            ' status, which is how legend entries starting with "*" arise.
                            If Not (_StrataMonStatusHeaders(_StrataHeaders(i))(j).First = "*") Then
                                _StrataMonStatusHeaders(_StrataHeaders(i))(j) = "* " & _StrataMonStatusHeaders(_StrataHeaders(i))(j)
                            End If
                        Else
                            ' Bar height is in logical units measured from the axis low end. The
                            ' fractional result is rounded when stored in the integer rectangle.
                            rect.Height = (_Mean(j) - xTicks(0)) / yTicks
                            ' The pattern is looked up by status label. This branch runs only for
                            ' present means, so a label prefixed during this call is not looked up
                            ' here.
                            Using hb As New System.Drawing.Drawing2D.HatchBrush(ColorPatternDic(_StrataMonStatusHeaders(_StrataHeaders(i))(j)), Color.Black, Color.White)
                                g.FillRectangle(hb, rect)
                            End Using
                            g.DrawRectangle(pen, rect)
                        End If
                        If Not _CILow(j) = -999 Then
                            ' The lower bound is clipped at 0 before the vertical interval line is
                            ' drawn through the bar centre.
                            If _CILow(j) < 0 Then _CILow(j) = 0
                            g.DrawLine(pen, rect.X + CInt(rect.Width / 2), CInt((_CILow(j) - xTicks(0)) / yTicks), rect.X + CInt(rect.Width / 2), CInt((_CIUp(j) - xTicks(0)) / yTicks))
                        Else
                            ' With no interval, an X is drawn at the mean height. CIpresent is set
                            ' only when a mean exists, so the legend note appears only for a real
                            ' single-value bar.
                            g.DrawString("X", XFont, fontBrush, rect.X + rect.Width / 2, (_Mean(j) - xTicks(0)) / yTicks)
                            If Not _Mean(j) = -999 Then
                                CIpresent = True
                            End If
                        End If
                        ' Leaves a 1-unit gap after each bar; the line after the loop adds a
                        ' one-bar-width gap between groups.
                        rect.X = rect.X + 1
                    Next
                    rect.X = rect.X + rect.Width
                Next
                g.ResetTransform()
                g.ScaleTransform(scaleX, scaleY)
                ' Text space has no y flip: a point lands at ((x+15)*scaleX, (y+20)*scaleY). So
                ' logical y 100 is the x axis, and a value is drawn at 100 minus its bar height,
                ' with text upright.
                g.TranslateTransform(-orgX, maxY - 100)
                ' draw y axis scale
                For tickValue As Double = xTicks(0) To xTicks(1) Step xTicks(2)
                    ' Each tick is a 1-unit mark left of the axis, and its label is moved left 2
                    ' units per character.
                    g.DrawLine(pen, 0, 100 - CInt((tickValue - xTicks(0)) / yTicks), -1, 100 - CInt((tickValue - xTicks(0)) / yTicks))
                    g.DrawString(CStr(tickValue), fontSmall, fontBrush, (-2 * CStr(tickValue).Length), 100 - CInt((tickValue - xTicks(0)) / yTicks))
                Next
                For i As Integer = 0 To _StrataHeaders.Length - 1
                    g.ResetTransform()
                    g.ScaleTransform(scaleX, scaleY)
                    g.TranslateTransform(-orgX, maxY - 100)
                    ' The underline at y 101 spans the group's bars and 1-unit gaps, starting at
                    ' XLabelPosition.
                    g.DrawLine(pen, XLabelPosition(i), 101, XLabelPosition(i) + ((rect.Width * _StrataMonStatusHeaders(_StrataHeaders(i)).Length) + ((_StrataMonStatusHeaders(_StrataHeaders(i)).Length - 1) * 1)), 101)
                    If Rotate270 = True Then
                        g.ResetTransform()
                        g.ScaleTransform(scaleX, scaleY)
                        ' Moves the origin to the label start at y 102, just below the underline,
                        ' so the 22.5-degree rotation pivots there.
                        g.TranslateTransform(-orgX + XLabelPosition(i), maxY - 100 + 100 + 2)
                        g.RotateTransform(22.5)
                        g.DrawString(_StrataHeaders(i), fontSmall, fontBrush, CType(0, Single), CType(0, Single))
                    Else
                        g.DrawString(_StrataHeaders(i), fontSmall, fontBrush, CType(XLabelPosition(i), Single), CType(100 + 2, Single))
                    End If
                Next
                g.ResetTransform()
                g.ScaleTransform(scaleX, scaleY)
                g.TranslateTransform(-orgX, maxY - 100)
                ' Header lines start at y -20, the top edge of the image, and are four units
                ' apart. The species line is drawn only when _MethodHeaders(4) is non-empty.
                g.DrawString("Project Unit_________" & _MethodHeaders(0), fontBold, fontBrush, 0, CType(-(maxY - 100), Short))
                g.DrawString("Summary Report____" & _MethodHeaders(1), fontBold, fontBrush, 0, CType(-(maxY - 100) + 4, Short))
                g.DrawString("Report Attribute_____" & _MethodHeaders(2), fontBold, fontBrush, 0, CType(-(maxY - 100) + 8, Short))
                If _MethodHeaders(4).Length > 0 Then
                    g.DrawString("Species____________" & _MethodHeaders(4), fontBold, fontBrush, 0, CType(-(maxY - 100) + 12, Short))
                End If

                '---------Draw Legend-----

                Dim topRect As Rectangle
                ' The legend column sits at x 110, at the end of the x axis.
                topRect.X = 110
                For i As Integer = 0 To statusCount - 1
                    topRect.Width = 2
                    topRect.Height = 4
                    ' Entries are stacked six units apart from the top of the plot, each a 2 by 4
                    ' swatch beside its label.
                    topRect.Y = i * 6
                    Using hb As New System.Drawing.Drawing2D.HatchBrush(ColorArray(i), Color.Black, Color.White)
                        g.FillRectangle(hb, topRect)
                    End Using
                    g.DrawRectangle(pen, topRect)
                    ' Each label must contain "-", because only the text after the first hyphen is
                    ' shown; for example, "* 1-Done" appears as "* Done".
                    If Left(MonitoringStatusSort(i), 1) = "*" Then
                        g.DrawString("* " & MonitoringStatusSort(i).Split("-")(1), s2, fontBrush, topRect.X + 3, i * 6 + 1)
                    Else
                        g.DrawString(MonitoringStatusSort(i).Split("-")(1), s2, fontBrush, topRect.X + 3, i * 6 + 1)
                    End If

                Next

                If CIpresent Then
                    ' The notes go below the entries; with 3 statuses, the N = 1 note sits at y 19
                    ' and the missing-data note at y 28.
                    g.DrawString("X  N = 1, no CI calculated", s2, fontBrush, topRect.X, (statusCount * 6 + 1))
                End If
                If MissingDatapresent Then
                    g.DrawString("*", s2, fontBrush, topRect.X, (statusCount * 8 + 4))
                    g.DrawString("Missing Data", s2, fontBrush, topRect.X + 3, (statusCount * 8 + 4))
                End If


                'draw titles
                xlabelLength = Math.Max(xTicks(1).ToString.Length, xTicks(2).ToString.Length)
                g.ResetTransform()
                g.ScaleTransform(scaleX, scaleY)
                ' Places the title left of the tick labels, offset by twice the length of the
                ' longer of the top-tick and step strings plus 4 units. It is lowered from the
                ' plot's mid-height by half its character count, then rotated -90 so it reads
                ' bottom to top.
                g.TranslateTransform(-orgX - ((2 * xlabelLength) + 4), maxY - 100 + 50 + (ReportTitle.Length / 2))
                g.RotateTransform(-90)
                g.DrawString(ReportTitle, fontSmall, fontBrush, 0, 0)
                Return chart
            Catch ex As Exception
                ' The exception is logged, not rethrown, so the function value stays Nothing.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            Finally
                If g IsNot Nothing Then g.Dispose()
                If pen IsNot Nothing Then pen.Dispose()
                If fontSmall IsNot Nothing Then fontSmall.Dispose()
                If fontBold IsNot Nothing Then fontBold.Dispose()
                If s2 IsNot Nothing Then s2.Dispose()
                If XFont IsNot Nothing Then XFont.Dispose()
                If fontBrush IsNot Nothing Then fontBrush.Dispose()
            End Try
        End Function

    End Class

End Namespace
