Imports AnalysisCalculations
Imports Xunit

Public Class StatisticsTests
    <Fact>
    Public Sub Anova_OfTwoVisitsGivesTheHandComputedFAndPValue()
        ' Plots in rows, visits in columns: visit 1 = (1, 3), visit 2 = (5, 7).
        Dim data(,) As Double = {{1, 5}, {3, 7}}
        Dim errMS, f, p As Double
        Call New ParametricStats().Anova(2, 2, data, errMS, f, p)
        Assert.Equal(2.0, errMS, 9)
        Assert.Equal(8.0, f, 9)
        ' Upper tail of F(1, 2) at 8 = I_0.2(1, 1/2) = 1 - Sqrt(0.8).
        Assert.Equal(1 - Math.Sqrt(0.8), p, 9)
    End Sub

    <Fact>
    Public Sub Friedman_RanksEachPlotAndItsPValueComesFromChiSquare()
        ' Every plot grows from visit 1 to visit 2: rank sums 4 and 8 over 4 plots.
        Dim data(,) As Double = {{1, 2}, {3, 5}, {2, 9}, {4, 6}}
        Dim rankSums(1), rValues(1) As Double
        Dim chi As Double
        Dim stats As New NonParametricStats()
        stats.Friedman(4, 2, data, rankSums, rValues, chi)
        Assert.Equal(4.0, rankSums(0), 9)
        Assert.Equal(8.0, rankSums(1), 9)
        ' 12 / (n k (k + 1)) * sum(R^2) - 3 n (k + 1) = 12 / 24 * 80 - 36 = 4.
        Assert.Equal(4.0, chi, 9)
        Dim pText As String = Nothing
        Dim p As Double
        stats.FriedmanPvalue(4, 2, chi, pText, p)
        ' Chi-square with one degree of freedom at 4: erfc(Sqrt(2)) = 0.0455003.
        Assert.Equal(0.0455003, p, 6)
        Assert.Equal("p =  0.0455", pText)
    End Sub

    <Fact>
    Public Sub Friedman_FourVisitsThirteenPlots_BracketsBetweenTheTabled05And02Values()
        ' 8.5 lies between the exact critical values for p = .05 (7.985) and p = .02 (9.369).
        Dim pText As String = Nothing
        Dim p As Double
        Call New NonParametricStats().FriedmanPvalue(13, 4, 8.5, pText, p)
        Assert.Equal(0.05, p, 9)
        Assert.Equal(" 0.0200 < p <  0.0500", pText)
    End Sub

    <Fact>
    Public Sub Dunnetts_SixPlots_QBetweenThe95And99ValuesIsSignificantAt05Only()
        ' ErrMS 3 over 6 plots gives a common factor of 1, so visit 4 has Q = 4, above the 95%
        ' value 3.25 and below the 99% value 4.51.
        Dim q(3), qSig(3) As Double
        Dim qStr(3) As String
        Call New ParametricStats().Dunnetts(6, 4, {"V1", "V2", "V3", "V4"}, 3, {10, 10, 10, 14}, q, qStr, qSig)
        Assert.Equal(1.0, qSig(3))
        Assert.Equal("V1 to V4: .01 < p <= .05" & vbLf, qStr(3))
    End Sub
End Class
