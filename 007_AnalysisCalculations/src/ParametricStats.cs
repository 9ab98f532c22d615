/*
 * Computes parametric statistics over a grid of report data whose rows are plots and whose columns
 * are monitoring events; DescripStats treats -999.0 as a missing value and skips it. DescripStats
 * gives each event's mean, sample standard deviation and a t-based confidence interval, with
 * critical values taken from static two-tailed t tables. Anova runs a one-way analysis of variance
 * across events and returns the error mean square, F and p. Dunnetts compares every event's mean
 * with the first event's mean, using an error mean square such as the one Anova returns, and
 * grades each comparison against tabled Q critical values. Every method logs and swallows
 * exceptions, so its outputs may be left partly filled.
 */
using System;

namespace AnalysisCalculations
{
    /// <summary>
    /// Holds no instance state: the methods share only the static lookup tables and pass results
    /// through ref and array parameters, which the caller must allocate with at least MonEvents
    /// entries.
    /// </summary>
    public class ParametricStats
    {
        // t-statistic significance values (two-tailed)
        private static double[] _Tval95 = { 12.706, 4.303, 3.182, 2.776, 2.571, 2.447, 2.365, 2.306, 2.262,
                                            2.228, 2.201, 2.179, 2.160, 2.145, 2.131, 2.120, 2.110, 2.101,
                                            2.093, 2.086, 2.080, 2.074, 2.069, 2.064, 2.060, 2.056, 2.052,
                                            2.048, 2.045, 2.042, 2.040, 2.037, 2.035, 2.032, 2.030, 2.028,
                                            2.026, 2.024, 2.023, 2.021, 2.020, 2.018, 2.017, 2.015, 2.014,
                                            2.013, 2.012, 2.011, 2.010, 2.009, 2.008, 2.007, 2.006, 2.005,
                                            2.004, 2.003, 2.002, 2.002, 2.001, 2.000, 2.000, 1.999, 1.998,
                                            1.998, 1.997, 1.997, 1.996, 1.995, 1.995, 1.994, 1.994, 1.993,
                                            1.993, 1.993, 1.992, 1.992, 1.991, 1.991, 1.990, 1.990, 1.990,
                                            1.989, 1.989, 1.989, 1.988, 1.988, 1.988, 1.987, 1.987, 1.987,
                                            1.986, 1.986, 1.986, 1.986, 1.985, 1.985, 1.985, 1.984, 1.984,
                                            1.984, 1.960 };
        /// <summary>
        /// Each t table has 101 entries: DescripStats reads entry df-1 for df 1 to 100 and the last
        /// entry for any df above 100. _Tval95 serves Alpha ".05", this table serves ".10" and
        /// _Tval80 serves ".20".
        /// </summary>
        private static double[] _Tval90 = { 6.314, 2.920, 2.353, 2.132, 2.015, 1.943, 1.895, 1.860, 1.833,
                                            1.812, 1.796, 1.782, 1.771, 1.761, 1.753, 1.746, 1.740, 1.734,
                                            1.729, 1.725, 1.721, 1.717, 1.714, 1.711, 1.708, 1.706, 1.703,
                                            1.701, 1.699, 1.697, 1.696, 1.694, 1.692, 1.691, 1.690, 1.688,
                                            1.687, 1.686, 1.685, 1.684, 1.683, 1.682, 1.681, 1.680, 1.679,
                                            1.679, 1.678, 1.677, 1.677, 1.676, 1.675, 1.675, 1.674, 1.674,
                                            1.673, 1.673, 1.672, 1.672, 1.671, 1.671, 1.670, 1.670, 1.669,
                                            1.669, 1.669, 1.668, 1.668, 1.668, 1.667, 1.667, 1.667, 1.666,
                                            1.666, 1.666, 1.665, 1.665, 1.665, 1.665, 1.664, 1.664, 1.664,
                                            1.664, 1.663, 1.663, 1.663, 1.663, 1.663, 1.662, 1.662, 1.662,
                                            1.662, 1.662, 1.661, 1.661, 1.661, 1.661, 1.661, 1.661, 1.660,
                                            1.660, 1.645 };
        private static double[] _Tval80 = { 3.078, 1.886, 1.638, 1.533, 1.476, 1.440, 1.415, 1.397, 1.383,
                                            1.372, 1.363, 1.356, 1.350, 1.345, 1.341, 1.337, 1.333, 1.330,
                                            1.328, 1.325, 1.323, 1.321, 1.319, 1.318, 1.316, 1.315, 1.314,
                                            1.313, 1.311, 1.310, 1.309, 1.309, 1.308, 1.307, 1.306, 1.306,
                                            1.305, 1.304, 1.304, 1.303, 1.303, 1.302, 1.302, 1.301, 1.301,
                                            1.300, 1.300, 1.299, 1.299, 1.299, 1.298, 1.298, 1.298, 1.297,
                                            1.297, 1.297, 1.297, 1.296, 1.296, 1.296, 1.296, 1.295, 1.295,
                                            1.295, 1.295, 1.295, 1.294, 1.294, 1.294, 1.294, 1.294, 1.293,
                                            1.293, 1.293, 1.293, 1.293, 1.293, 1.292, 1.292, 1.292, 1.292,
                                            1.292, 1.292, 1.292, 1.292, 1.291, 1.291, 1.291, 1.291, 1.291,
                                            1.291, 1.291, 1.291, 1.291, 1.291, 1.290, 1.290, 1.290, 1.290,
                                            1.290, 1.282 };

        // Dunnett's Q-statistic significance values
        private static double[,] _Q99 = { {5,4.03,4.63,4.98, 5.22, 5.41,5.56,5.69,5.8, 5.89},
                                          {6,3.71,4.21,4.51, 4.71, 4.87,5,   5.1, 5.2,  5.28},
                                          {7,3.5,  3.95,4.21,4.39, 4.53,4.64,4.74,4.82, 4.89},
                                          {8,3.36,3.77, 4,   4.17, 4.29,4.4, 4.48,4.56, 4.62},
                                          {9,3.25,3.63,3.85, 4.01, 4.12,4.22,4.3, 4.37, 4.43},
                                          {10,3.17,3.53,3.74,3.88, 3.99,4.08,4.16,4.22, 4.28},
                                          {11,3.11,3.45,3.65,3.79, 3.89,3.98,4.05,4.11, 4.16},
                                          {12,3.05,3.39,3.58,3.71, 3.81,3.89,3.96,4.02, 4.07},
                                          {13,3.01,3.33,3.52,3.65, 3.74,3.82,3.89,3.94, 3.99},
                                          {14,2.98,3.29,3.47,3.59, 3.69,3.76,3.83,3.88, 3.93},
                                          {15,2.95,3.25,3.43,3.55, 3.64,3.71,3.78,3.83, 3.88},
                                          {16,2.92,3.22,3.39,3.51, 3.6, 3.67,3.73,3.78, 3.83},
                                          {17,2.9, 3.19,3.36,3.47, 3.56,3.63,3.69,3.74, 3.79},
                                          {18,2.88,3.17,3.33,3.44, 3.53,3.6, 3.66,3.71, 3.75},
                                          {19,2.86,3.15,3.31,3.42, 3.5, 3.57,3.63,3.68, 3.72},
                                          {20,2.85,3.13,3.29,3.4,  3.48,3.55,3.6, 3.65, 3.69},
                                          {24,2.8, 3.07,3.22,3.32, 3.4, 3.47,3.52,3.57, 3.61},
                                          {30,2.75,3.01,3.15,3.25, 3.33,3.39,3.44,3.49, 3.52},
                                          {40,2.7, 2.95,3.09,3.19, 3.26,3.32,3.37,3.41, 3.44},
                                          {60,2.66,2.9, 3.03,3.12, 3.19,3.25,3.29,3.33, 3.37},
                                          {120,2.62,2.85,2.97,3.06,3.12,3.18,3.22,3.26, 3.29},
                                          {999,2.58,2.79,2.92,3,   3.06,3.11,3.15,3.19 ,3.22} };

        /// <summary>
        /// Each row of _Q99 and _Q95 holds a lookup key in column 0 followed by nine critical
        /// values. Dunnetts picks the first of the 22 rows whose key is at least MaxPlots, so the
        /// 999 row catches every MaxPlots from 121 to 999.
        /// </summary>
        private static double[,] _Q95 = { {5,2.57,3.03,3.29, 3.48, 3.62,3.73,3.82,3.9 ,3.97},
                                          {6,2.45,2.86,3.1,  3.25, 3.39,3.49,3.57,3.64, 3.71},
                                          {7,2.36,2.75,2.97, 3.12, 3.24,3.33,3.41,3.47, 3.53},
                                          {8,2.31,2.67,2.88, 3.02, 3.13,3.22,3.29,3.35, 3.41},
                                          {9,2.26,2.61,2.81, 2.95, 3.05,3.14,3.2, 3.26, 3.32},
                                          {10,2.23,2.57,2.76,2.89, 2.99,3.07,3.14,3.19, 3.24},
                                          {11,2.2, 2.53,2.72,2.84, 2.94,3.02,3.08,3.14, 3.19},
                                          {12,2.18,2.5, 2.68,2.81, 2.9, 2.98,3.04,3.09, 3.14},
                                          {13,2.16,2.48,2.65,2.78, 2.87,2.94,3,  3.06, 3.1 },
                                          {14,2.14,2.46,2.63,2.75, 2.84,2.91,2.97,3.02, 3.07},
                                          {15,2.13,2.44,2.61,2.73, 2.82,2.89,2.95,3,   3.04},
                                          {16,2.12,2.42,2.59,2.71, 2.8, 2.87,2.92,2.97, 3.02},
                                          {17,2.11,2.41,2.58,2.69, 2.78,2.85,2.9, 2.95, 3   },
                                          {18,2.1, 2.4, 2.56,2.68, 2.76,2.83,2.89,2.94, 2.98},
                                          {19,2.09,2.39,2.55,2.66, 2.75,2.81,2.87,2.92, 2.96},
                                          {20,2.09,2.38,2.54,2.65, 2.73,2.8, 2.86,2.9,  2.95},
                                          {24,2.06,2.35,2.51,2.61, 2.7, 2.76,2.81,2.86, 2.9 },
                                          {30,2.04,2.32,2.47,2.58, 2.66,2.72,2.77,2.82, 2.86},
                                          {40,2.02,2.29,2.44,2.54, 2.62,2.68,2.73,2.77, 2.81},
                                          {60,2,   2.27,2.41,2.51, 2.58,2.64,2.69,2.73, 2.77},
                                          {120,1.98,2.24,2.38,2.47,2.55,2.6, 2.65,2.69, 2.73},
                                          {999,1.96,2.21,2.35,2.44,2.51,2.57,2.61,2.65, 2.69} };

        /// <summary>
        /// Plots[i-1] must equal the number of non-missing cells in column i-1 of the first
        /// MaxPlots rows, because the sums skip -999.0 cells but divide by Plots. An event with
        /// zero plots gets -999.0 in all four outputs, one plot gets only a mean, and two or more
        /// plots get the full set.
        /// </summary>
        public void DescripStats(int MaxPlots, int[] Plots, int MonEvents, string Alpha,
                                 double[,] ReportData, ref double[] Mean, ref double[] SDev,
                                 ref double[] CIlow, ref double[] CIup)
        {
            try
            {
                int i, j;
                int df;
                double ssum;

                // Events are counted from 1, so every array access subtracts one; event i is
                // column i-1 of ReportData.
                for (i = 1; i <= MonEvents; i++)
                {
                    // missing condition: too few plots with monitors
                    if (Plots[i-1] == 0)
                    {
                        Mean[i - 1] = -999.0;
                        SDev[i - 1] = -999.0;
                        CIlow[i - 1] = -999.0;
                        CIup[i - 1] = -999.0;
                    }
                    // compute mean only
                    else if (Plots[i-1] == 1)
                    {
                        df = Plots[i - 1] - 1;
                        ssum = 0;

                        // sum the data
                        for (j = 1; j <= MaxPlots; j++)
                            if (ReportData[j-1, i - 1] != -999.0)
                                ssum += ReportData[j - 1, i - 1];

                        // The divisor here is 1, so the mean is the single non-missing value, and
                        // no spread can be estimated from one point.
                        Mean[i - 1] = ssum / Plots[i - 1];
                        SDev[i - 1] = -999.0;
                        CIlow[i - 1] = -999.0;
                        CIup[i - 1] = -999.0;
                    }
                    // compute std dev and confidence interval
                    else
                    {
                        df = Plots[i - 1] - 1;
                        ssum = 0;

                        // sum the data for mean
                        for (j = 1; j <= MaxPlots; j++)
                            if (ReportData[j-1, i - 1] != -999.0)
                                ssum += ReportData[j-1, i - 1];

                        Mean[i - 1] = ssum / Plots[i - 1];

                        // sum the data for variance
                        double ssumsq = 0;
                        // A second pass squares deviations from the finished mean instead of
                        // keeping a running sum of squares; dividing by Plots-1 below gives the
                        // sample standard deviation.
                        for (j = 1; j <= MaxPlots; j++)
                            if (ReportData[j-1, i - 1] != -999.0)
                                ssumsq += (ReportData[j-1, i - 1] - Mean[i - 1]) * (ReportData[j-1, i - 1] - Mean[i - 1]);

                        // standard deviation
                        SDev[i - 1] = Math.Sqrt(ssumsq / (Plots[i - 1] - 1));

                        // confidence intervals
                        if (df > 100) df = 101;

                        // A df above 100 has already been clamped to 101, which selects the last
                        // table entry. Worked example with Alpha ".05" and values 2, 4, 6: mean 4,
                        // squared deviations sum to 8, SDev = sqrt(8/2) = 2, df 2 picks 4.303, and
                        // the half-width 4.303 * 2 / sqrt(3) ≈ 4.969 gives CIlow ≈ -0.969 and CIup
                        // ≈ 8.969. Any other Alpha string leaves CIlow and CIup unchanged.
                        if (Alpha == ".05")
                        {
                            // The half-width is the t value times the standard error SDev /
                            // sqrt(n).
                            CIlow[i - 1] = Mean[i - 1] - _Tval95[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                            CIup[i - 1] = Mean[i - 1] + _Tval95[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                        }
                        else if (Alpha == ".10")
                        {
                            CIlow[i - 1] = Mean[i - 1] - _Tval90[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                            CIup[i - 1] = Mean[i - 1] + _Tval90[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                        }
                        else if (Alpha == ".20")
                        {
                            CIlow[i - 1] = Mean[i - 1] - _Tval80[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                            CIup[i - 1] = Mean[i - 1] + _Tval80[df - 1] * SDev[i - 1] / Math.Sqrt(Plots[i - 1]);
                        }
                    }
                }
            }
            catch (Exception ex)
            { PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, false); }
        }

        /// <summary>
        /// Treats every cell in the first MaxPlots rows and MonEvents columns as an observation, so
        /// each event is a group of exactly MaxPlots values; -999.0 cells are not skipped here.
        /// Sums of squares come from the shortcut formulas on totals, not from deviations about
        /// group means.
        /// </summary>
        public void Anova(int MaxPlots, int MonEvents, double[,] ReportData,
                          ref double ErrMS, ref double Fstat, ref double Pvalue)
        {
            try
            {
                int i, j;
                int DFt, DFb, DF, TotN;
                double sumY = 0;
                double sum2 = 0;
                double sums = 0;
                double tmpy;
                double expect, SSb, SSt, SSw, MSb;
                double bb;

                // sum data first
                for (j = 1; j <= MonEvents; j++)
                {
                    // tmpy collects one event's group total, while sum2 accumulates the squares of
                    // all cells across every event.
                    tmpy = 0;
                    for (i = 1; i <= MaxPlots; i++)
                    {
                        tmpy += ReportData[i-1, j - 1];
                        sum2 += ReportData[i-1, j - 1] * ReportData[i-1, j - 1];
                    }
                    sumY += tmpy;
                    // Adds each group total squared and divided by its size, the sum of T²/n that
                    // the between-groups sum of squares needs.
                    sums += (tmpy * tmpy) / MaxPlots;
                }
                TotN = MaxPlots * MonEvents;
                // expect is the correction term, the grand total squared over N; subtracting it
                // turns raw sums of squares into sums about the grand mean.
                expect = (sumY*sumY) / TotN;
                SSt = sum2 - expect;
                SSb = sums - expect;
                // The within-groups (error) sum of squares is what remains of the total after the
                // between-groups part is removed.
                SSw = SSt - SSb;
                DFt = TotN - 1;
                DFb = MonEvents - 1;
                // Error degrees of freedom equal N - MonEvents. Worked example with two events of
                // three plots, values 1,2,3 and 4,5,6: sumY 21, sum2 91, sums 12 + 75 = 87, expect
                // 73.5, SSt 17.5, SSb 13.5, SSw 4, DFb 1, DF 4, so ErrMS is 1 and Fstat is 13.5.
                DF = DFt - DFb;
                MSb = SSb / DFb;
                ErrMS = SSw / DF;
                Fstat = MSb / ErrMS;
                // Converts F to the incomplete-beta argument through the identity P(F' > F) =
                // I_x(DF/2, DFb/2) with x = DF/(DF + DFb·F); in the example x = 4/17.5 ≈ 0.229.
                // Fstat is a double, so this division is done in floating point even though DF and
                // DFb are ints.
                bb = DF / (DF + DFb * Fstat);
                // The casts keep the halved degrees of freedom from being truncated by integer
                // division; for example, DFb = 1 gives 0.5, not 0.
                Pvalue = DistributionFunctions.IncompleteBeta.betai((double)DF / 2, (double)DFb / 2, bb);
            }
            catch (Exception ex)
            { PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, false); }
        }

        /// <summary>
        /// Fills Q, QSig and QStr for every event t from 1 to MonEvents, using event 1 (Mean[0]) as
        /// the reference. Every group is taken to have MaxPlots members.
        /// </summary>
        public void Dunnetts(int MaxPlots, int MonEvents, string[] MonEventHeaders, double ErrMS, double[] Mean,
                             ref double[] Q, ref string[] QStr, ref double[] QSig)
        {
            try
            {
                int k, t, rowv;
                // This is the standard error of a difference between two means of MaxPlots values
                // each, sqrt(2·MSE/n).
                double commonfac = Math.Sqrt((2 * ErrMS) / MaxPlots);

                for (t = 1; t <= MonEvents; t++)
                {
                    // For t = 1 the reference is compared with itself, so Q is 0.
                    Q[t-1] = Math.Abs((Mean[0] - Mean[t-1]) / commonfac);

                    // Rows are scanned in order until the first key of at least MaxPlots. If
                    // MaxPlots exceeds 999, no row matches and QSig and QStr for this event keep
                    // their previous contents.
                    for (k = 1; k <= 22; k++)
                        if (MaxPlots <= _Q99[k-1, 0])
                        {
                            // The column index is rowv - 1, so t = 2 reads the first critical
                            // value and every t of 10 or more reads the ninth. For t = 1 the code
                            // reads the key column itself, and a Q of 0 stays below it.
                            if (t >= 10)
                                rowv = 10;
                            else
                                rowv = t;

                            // QSig is 2.0 for p <= .01, 1.0 for .01 < p <= .05 and 0.0 otherwise;
                            // the 1% test comes first because its critical value is the larger.
                            // Example: MaxPlots 7 and t = 3 use row key 7 and column 2, so Q = 3.0
                            // falls between 2.75 and 3.95 and gets 1.0.
                            if (Q[t-1] >= _Q99[k-1, rowv - 1]) QSig[t-1] = 2.0;
                            else if (Q[t-1] >= _Q95[k-1, rowv - 1]) QSig[t-1] = 1.0;
                            else QSig[t-1] = 0.0;

                            // Each label ends in a newline, so joined entries fall on separate
                            // lines.
                            if (Q[t-1] >= _Q99[k-1, rowv - 1])
                                QStr[t-1] = string.Format("{0} to {1}: p <= .01\n", MonEventHeaders[0], MonEventHeaders[t - 1]);
                            else if (Q[t-1] >= _Q95[k-1, rowv - 1])
                                QStr[t-1] = string.Format("{0} to {1}: .01 < p <= .05\n", MonEventHeaders[0], MonEventHeaders[t - 1]);
                            else
                                QStr[t-1] = string.Format("{0} to {1}: p > .05\n", MonEventHeaders[0], MonEventHeaders[t - 1]);

                            // Leaves the row scan once the matching row has been used, so rows
                            // with larger keys are never applied.
                            break;
                        }
                }
            }
            catch (Exception ex)
            { PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, false); }
        }
    }
}
