/*
 * Computes nonparametric summaries of a ReportData matrix indexed [plot, MonEvent]. It produces
 * per-column medians with order-statistic confidence bounds, a Friedman rank statistic with tie
 * correction and its p value, and comparisons of each column against column 0. Friedman fills
 * RankSums, Rvalues and ChisqPrime. FriedmanPvalue turns ChisqPrime into a number and a label, and
 * MultCompTest classifies Rvalues, so both must run after Friedman with the same MaxPlots and
 * MonEvents. The only shared state is the static lookup tables, and each method logs any exception
 * and returns with its ref outputs only partly written.
 */
using System;
using PELTALIN.ErrorModule;
using DistributionFunctions;

namespace AnalysisCalculations
{
    /// <summary>
    /// Holds no instance state; every method reads only its arguments and the static tables below.
    /// </summary>
    public class NonParametricStats
    {

        #region "Fields"

        /// <summary>
        /// Critical-value table for three columns. Row 0 holds the tail probabilities in columns 2
        /// to 9, and each later row holds the column count, the plot count n and the critical
        /// values, so n sits at row n - 1 (n = 2 at row 1, n = 15 at row 14). A 999 cell can serve
        /// as the upper end of a bracket in FriedmanPvalue, but a statistic below 998.999 never
        /// matches it.
        /// </summary>
        private static double[,] _FriedmanK3 = new double[,]
{
        {0,0,0.5,0.2,0.1,0.05,0.02,0.01,0.005,0.001},
        {3,2,3,4,999,999,999,999,999,999},
        {3,3,2.667,4.667,6,6,999,999,999,999},
        {3,4,2,4.5,6,6.5,8,8,8,999},
        {3,5,2.8,3.6,5.2,6.4,8.4,8.4,10,10},
        {3,6,2.33,4,5.33,7,8.33,9,10.33,12},
        {3,7,2,3.714,5.429,7.143,8,8.857,10.286,12.286},
        {3,8,2.25,4,5.25,6.25,7.75,9,9.75,12.25},
        {3,9,2,3.556,5.556,6.222,8,9.556,10.667,12.667},
        {3,10,1.8,3.8,5,6.2,7.8,9.6,10.4,12.6},
        {3,11,4.636,3.818,4.909,6.545,7.818,9.455,10.364,13.273},
        {3,12,1.5,3.5,5.167,6.167,8,9.5,10.167,12.5},
        {3,13,1.846,3.846,4.769,6,8,9.385,10.308,12.923},
        {3,14,1.714,3.571,5.143,6.143,8.143,9,10.429,13.286},
        {3,15,1.733,3.6,4.933,6.4,8.133,8.933,10,12.933}
};

        /// <summary>
        /// Same layout for four columns with n from 2 to 15. For n of 9 and up the first two
        /// probability columns hold 999, so a statistic below the 0.1 column finds no match or
        /// bracket and falls back to the chi-square approximation.
        /// </summary>
        private static double[,] _FriedmanK4 = new double[,]
        {
            {0,0,0.5,0.2,0.1,0.05,0.02,0.01,0.005,0.001},
            {4,2,3.6,5.4,6,6,999,999,999,999},
            {4,3,3.4,5.4,6.6,7.4,8.2,9,9,9},
            {4,4,3,4.8,6.3,7.8,8.4,9.6,10.2,11.1},
            {4,5,3,5.16,6.36,7.8,9.24,9.96,10.92,12.6},
            {4,6,3,4.8,6.4,7.6,9.4,10.2,11.4,12.8},
            {4,7,2.829,4.886,6.429,7.8,9.343,10.371,11.4,13.8},
            {4,8,2.55,4.8,6.3,7.65,9.45,10.35,11.85,13.8},
            {4,9,999,999,6.467,7.8,9.133,10.867,12.067,14.467},
            {4,10,999,999,6.36,7.8,9.12,10.8,12,14.64},
            {4,11,999,999,6.382,7.909,9.327,11.073,12.273,14.891},
            {4,12,999,999,6.4,7.9,9.2,11.1,12.3,15},
            {4,13,999,999,6.415,7.985,9.369,11.123,12.323,15.277},
            {4,14,999,999,6.343,7.866,9.343,11.143,12.514,15.257},
            {4,15,999,999,6.44,8.04,9.4,11.24,12.52,15.4}

        };

        /// <summary>
        /// Same layout for five columns, n from 2 to 10 at rows 1 to 9; FriedmanPvalue switches to
        /// the approximation above n = 10, so it never reads past row 9.
        /// </summary>
        private static double[,] _FriedmanK5 = new double[,]
        {
            {0,0,0.5,0.2,0.1,0.05,0.02,0.01,0.005,0.001},
            {5,2,999,999,7.2,7.6,8,8,999,999},
            {5,3,999,999,7.467,8.533,9.6,10.133,10.667,11.467},
            {5,4,999,999,7.6,8.8,9.8,11.2,12,13.2},
            {5,5,999,999,7.68,8.96,10.24,11.68,12.48,14.4},
            {5,6,999,999,7.733,9.067,10.4,11.867,13.067,15.2},
            {5,7,999,999,7.771,9.143,10.514,12.114,13.257,15.657},
            {5,8,999,999,7.8,9.3,10.6,12.3,13.5,16},
            {5,9,999,999,7.733,9.244,10.667,12.444,13.689,16.356},
            {5,10,999,999,7.76,9.28,10.72,12.48,13.84,16.48}
        };

        /// <summary>
        /// Six-column table with the same layout and range as the five-column one.
        /// </summary>
        private static double[,] _FriedmanK6 = new double[,]
        {
            {0,0,0.5,0.2,0.1,0.05,0.02,0.01,0.005,0.001},
            {6,2,999,999,8.286,9.143,9.429,9.714,10,999},
            {6,3,999,999,8.714,9.857,10.81,11.762,12.524,13.286},
            {6,4,999,999,9,10.286,11.429,12.714,13.571,15.286},
            {6,5,999,999,9,10.486,11.743,13.229,14.257,16.429},
            {6,6,999,999,9.048,10.571,12,13.619,14.762,17.048},
            {6,7,999,999,9.122,10.674,12.061,13.857,15,17.612},
            {6,8,999,999,9.143,10.714,12.214,14,15.286,18},
            {6,9,999,999,9.127,10.778,12.302,14.143,15.476,18.27},
            {6,10,999,999,9.143,10.8,12.343,14.299,15.6,18.514}
        };

        /// <summary>
        /// Values for the three-column comparison in MultCompTest. From column 2 on, row 0 labels
        /// column c with c - 1, and each later row holds 3, n and the values for differences 1
        /// through 25, with n at row n - 1 up to n = 18.
        /// </summary>
        private static double[,] _MultCompK3 = new double[,]
        {
            {0,0,1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17,18,19,20,21,22,23,24,25},
            {3,2,0.8333,0.7222,0.4444,0.1101,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999},
            {3,3,0.9444,0.8056,0.4722,0.2927,0.1296,0.0185,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999},
            {3,4,0.9305,0.838,0.6003,0.3596,0.2037,0.0926,0.0278,0.0031,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999},
            {3,5,0.9537,0.8663,0.6399,0.4509,0.2811,0.1394,0.0674,0.0262,0.0057,0.0005,999,999,999,999,999,999,999,999,999,999,999,999,999,999,999},
            {3,6,0.9563,0.8843,0.6933,0.5008,0.3411,0.1983,0.1048,0.0502,0.0201,0.0063,0.0011,0.0001,999,999,999,999,999,999,999,999,999,999,999,999,999},
            {3,7,0.964,0.8987,0.7237,0.5525,0.3942,0.2444,0.1457,0.0795,0.0366,0.0156,0.0056,0.0014,0.0002,0,999,999,999,999,999,999,999,999,999,999,999},
            {3,8,0.9674,0.9097,0.7531,0.5896,0.4388,0.2901,0.1827,0.1088,0.0572,0.0278,0.0122,0.0045,0.0014,0.0003,0,999,999,999,999,999,999,999,999,999,999},
            {3,9,0.9712,0.9186,0.7747,0.6235,0.4778,0.3292,0.2191,0.1385,0.0784,0.0424,0.0211,0.0092,0.0037,0.0013,0.0003,0.0001,0,999,999,999,999,999,999,999,999},
            {3,10,0.9737,0.9259,0.7939,0.6511,0.5117,0.3657,0.2525,0.1673,0.1009,0.0583,0.0318,0.0156,0.0071,0.0029,0.0011,0.0003,0.0001,0,999,999,999,999,999,999,999},
            {3,11,0.9761,0.932,0.8096,0.6755,0.5416,0.3981,0.284,0.1952,0.1233,0.0754,0.0438,0.0232,0.0117,0.0055,0.0023,0.0009,0.0003,0.0001,0,999,999,999,999,999,999},
            {3,12,0.978,0.9372,0.8232,0.6964,0.568,0.4278,0.3132,0.222,0.1457,0.0929,0.0568,0.0321,0.0173,0.0088,0.0041,0.0018,0.0007,0.0002,0.0001,0,999,999,999,999,999},
            {3,13,0.9796,0.9416,0.835,0.7149,0.5916,0.4546,0.3404,0.2474,0.1676,0.1107,0.0705,0.0418,0.0239,0.013,0.0066,0.0031,0.0013,0.0006,0.0002,0.0001,0,999,999,999,999},
            {3,14,0.981,0.9455,0.8453,0.7312,0.6127,0.4793,0.3658,0.2716,0.189,0.1286,0.0847,0.0523,0.0313,0.0179,0.0096,0.0049,0.0024,0.0011,0.0004,0.0002,0.0001,0,999,999,999},
            {3,15,0.9822,0.9488,0.8544,0.7458,0.6318,0.5018,0.3894,0.2946,0.2098,0.1463,0.0992,0.0633,0.0393,0.0236,0.0133,0.0072,0.0037,0.0018,0.0008,0.0003,0.0001,0,999,999,999},
            {3,16,0.9833,0.9518,0.8625,0.7589,0.6491,0.5225,0.4114,0.3163,0.2299,0.1638,0.1138,0.0748,0.0479,0.0298,0.0175,0.0099,0.0054,0.0028,0.0014,0.0006,0.0003,0.0001,0,999,999},
            {3,17,0.9843,0.9545,0.8697,0.7707,0.6649,0.5416,0.432,0.337,0.2492,0.181,0.1284,0.0865,0.057,0.0365,0.0222,0.0131,0.0074,0.004,0.0021,0.001,0.0005,0.0002,0.0001,0,999},
            {3,18,0.9851,0.9568,0.8762,0.7814,0.6793,0.5592,0.4512,0.3565,0.2679,0.1978,0.143,0.0984,0.0664,0.0437,0.0273,0.0167,0.0099,0.0055,0.003,0.0016,0.0008,0.0004,0.0002,0.0001,0}
        };

        /// <summary>
        /// Four-column counterpart covering n from 2 to 5, with entries for differences up to 15;
        /// MultCompTest uses it only when MaxPlots is 5 or less.
        /// </summary>
        private static double[,] _MultCompK4 = new double[,]
        {
            {0,0,1,2,3,4,5,6,7,8,9,10,11,12,13,14,15},
            {4,2,0.9583,0.8958,0.7083,0.4583,0.1875,0.0417,999,999,999,999,999,999,999,999,999},
            {4,3,1,0.9583,0.7977,0.5712,0.3759,0.2092,0.092,0.0243,0.0035,999,999,999,999,999,999},
            {4,4,0.9924,0.9603,0.8523,0.6818,0.4845,0.313,0.1835,0.0961,0.041,0.0129,0.0026,0.0003,999,999,999},
            {4,5,1,0.9746,0.8847,0.7422,0.5723,0.4068,0.2668,0.1608,0.0893,0.0444,0.0189,0.0064,0.0016,0.0003,0}

        };

        /// <summary>
        /// Row 0 holds comparison counts (1 to 12, then 15 and 20) and row 1 the multiplier whose
        /// exceedance MultCompTest reports as p &lt;= 0.01. MultCompTest picks a column by
        /// comparison count and scales the multiplier by sqrt(n k (k + 1) / 6).
        /// </summary>
        private static double[,] _LSApprox_01 = new double[,]
                                                    {
                                                        {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 20},
                                                        {0, 2.58, 2.79, 2.92, 3, 3.06, 3.11, 3.15, 3.19, 3.22, 3.25, 3.27, 3.29, 3.35, 3.42}
                                                    };


        /// <summary>
        /// Matching multipliers for the 0.05 band; each is smaller than its 0.01 counterpart, which
        /// is why MultCompTest tries the 0.01 test first.
        /// </summary>
        private static double[,] _LSApprox_05 = new double[,]
                                                    {
                                                        {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15, 20},
                                                        {0, 1.96, 2.21, 2.35, 2.44, 2.51, 2.57, 2.61, 2.65, 2.69, 2.72, 2.74, 2.77, 2.83, 2.91}
                                                    };
        #endregion "Fields"

        #region "Methods"
        /// <summary>
        /// Expects ReportData[plot, j] with -999 for an empty cell, and Plots[j] equal to the count
        /// of non-empty cells in column j, since that count sizes the sort buffer. The four ref
        /// arrays need at least MonEvents entries. A column with no values gets -999 everywhere,
        /// one value gives only a median, and two or more give a median plus bounds.
        /// </summary>
        public void DescripStats(int MaxPlots, int[] Plots, int MonEvents, string Alpha, double[,] ReportData, 
            ref double[] Median, ref double[] CIlow, ref double[] CIup, ref double[] CILevel)

 //This Sub takes the ReportData and calculates the confidence Intervals and assembles the info for the GUI
        {
            try
            {
                int i, j, q, lk;
                // B3top and B3bot are 1-based positions of the lower and upper bound in the sorted
                // column. The first loop sets them and the second reads them; they stay 0 for
                // columns under two plots, which the second loop never bounds.
                int[] B3top = new int[MonEvents];
                int[] B3bot = new int[MonEvents];
                double p, a,  qq,  qq1;
                // Starts at MaxPlots and is resized per column before each use.
                double[] CIvalTemp = new double[MaxPlots];

                p = 0.5;  //probability of success
                // Any Alpha other than ".05" or ".10" is treated as 0.20, so the target coverage 1
                // - a is 0.95, 0.90 or 0.80.
                if (Alpha == ".05") //the different confidence level
                {
                    a = 0.05;
                }
                else if (Alpha == ".10")
                {
                    a = 0.10;
                }
                else
                {
                    a = 0.20;
                }

                //calculations for the CI level
                for (j = 0; j <= MonEvents - 1; j++) //traverse the monevents
                {
                    // Bounds need at least two values; such columns report -999 as their level.
                    if (Plots[j] < 2)
                    {
                        CILevel[j] = -999;
                    }
                    else
                    {
                        //q value is set here
                        q = (int)((p*(Plots[j] + 1)));

                        // q is 0.5 * (n + 1) truncated. For n = 10, q = 5 and the starting
                        // positions are 5 and 6 around the middle pair; for n = 9, q = 5 and the
                        // positions are 4 and 6 around the median at 5. lk caps the widening loop
                        // at 2 * lk - 1 passes.
                        if (Plots[j]%2 == 0)
                        {
                            B3bot[j] = q + 1;
                            B3top[j] = q;

                            lk = q;
                            }
                        else
                        {
                            B3bot[j] = q + 1;
                            B3top[j] = q - 1;

                            lk = q - 1;
                        }

                        // Each pass stores the level of the current positions, then stops if it
                        // reaches 1 - a. Otherwise odd passes lower B3top while it is above 1.
                        // Even passes raise B3bot while it is below n, and drop B3top instead once
                        // B3bot reaches n, so the positions stay within 1..n.
                        for (i = 1; i <= 2*lk - 1; i++)
                        {
                            qq =  1 - IncompleteBeta.betai(B3top[j],Plots[j] - B3top[j] + 1, p);
                            qq1 = 1 - IncompleteBeta.betai(B3bot[j], Plots[j] - B3bot[j] + 1, p);

                            CILevel[j] = qq1 - qq;
                            if (CILevel[j] >= 1 - a)
                            {
                                break;
                            }
                            else if(i%2 == 0 && B3bot[j] < Plots[j])
                            {
                                B3bot[j] = B3bot[j] + 1;
                            }
                            else if(B3top[j] > 1)
                            {
                                B3top[j] = B3top[j] - 1;
                            }
                        }
                    }
                }

                //calculations for the CI and median
                for (j = 0; j <= MonEvents - 1; j++) //traverse the monevents 
                {
                    // Second pass over the columns; it reuses the positions found above and fills
                    // CIvalTemp afresh for each column.
                    if (Plots[j] == 0)  
                    {
                        Median[j] = -999;
                        CIlow[j] = -999;
                        CIup[j] = -999;
                    }
                    else if (Plots[j] == 1)     //if only one plot then median is that plot value
                    {
                        // With one value, the loop keeps the last non-empty cell it meets, which
                        // is that value.
                        for (i = 0; i <= MaxPlots - 1; i++) 
                        {
                            if (ReportData[i, j] != -999)
                            {
                                Median[j] = ReportData[i, j];
                            }
                        }
                        CIlow[j] = -999;
                        CIup[j] = -999;
                    }
                    else
                    {
                        // Resizing to Plots[j] lets Array.Sort work on just this column's values.
                        // If Plots[j] undercounts the non-empty cells, the copy runs past the end
                        // and the exception is logged.
                        Array.Resize(ref CIvalTemp, Plots[j]);

                        //sorts the ReportData from lowest to highest
                        lk = 0;
                        for (i = 0; i <= MaxPlots - 1; i++)
                        {
                            if (ReportData[i, j] != -999)
                            {
                                CIvalTemp[lk] = ReportData[i, j];
                                lk++;
                            }
                        }

                        // The ascending sort makes index i the (i + 1)th smallest value, which the
                        // median and the 1-based bound positions rely on.
                        Array.Sort(CIvalTemp);

                        //Calculate Median Value
                        //if total plots dividable 2 then calculate the av of central 2 values
                        if (Plots[j]%2 == 0)
                        {
                            // For n = 4 this averages sorted indexes 1 and 2.
                            Median[j] = (CIvalTemp[Plots[j]/2 - 1] + CIvalTemp[Plots[j]/2])/2.0;
                        }
                        else
                        {
                            // For n = 5 this takes sorted index 2, the third smallest.
                            Median[j] = CIvalTemp[Plots[j]/2]; 
                        }
                        
                        
                        //this sets the low and upper CI
                        CIlow[j] = CIvalTemp[B3top[j] - 1];
                        // Positions are 1-based, hence the - 1: with n = 10 and final positions 2
                        // and 9, the bounds are the 2nd and 9th smallest values.
                        CIup[j] = CIvalTemp[B3bot[j] - 1];
                    }
                }
            }
            catch (Exception ex)
            {
                // The exception is logged without rethrowing, so the caller gets whatever outputs
                // were written before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, false);
            }
        }

        /// <summary>
        /// This performs the Friedman test - a non parametric test for comparing multiple samples.  
        /// This compares each MonEvent to the control MonEvent
        /// </summary>
        public void Friedman(int MaxPlots, int MonEvents, double[,] ReportData, ref double[] RankSums, ref double[] Rvalues, ref double ChisqPrime)
        {
            //1st fill the BlockRank array - rank each value in each plot
            try
            {
                // Each row of ReportData is one block: every column's value is ranked against the
                // others in its row, and the ranks are then summed per column. Cells holding -999
                // are ranked like any other number.
                int i, j, k, l, tt, s, v;
                // BlockRank[i, j] is the within-row rank of ReportData[i, j]; tied values share
                // the mean of the ranks they span.
                double[,] BlockRank = new double[MaxPlots, MonEvents];
                // Per-row record of values whose tie group has already been counted, indexed by
                // the first column that held each value.
                double[] testrank = new double[MonEvents]; //an array for testing if a value has been rnakd
                double rank, rank2, rank3, rank4 = 0, rank5 = 0, rank6;
                // rankSqr accumulates the tie correction: the sum of t^3 - t over tie groups of
                // size t across all rows.
                double rankSqr = 0;
                for (i = 0; i <= MaxPlots - 1; i++) //for each plot
                {
                    rank4 = 0;
                    //first reset the testrank for each plot
                    for (l = 0; l <= MonEvents - 1; l++)
                    {
                        // Clears values kept from the previous row, so tie groups are counted once
                        // per row.
                        testrank[l] = -999.999;
                    }

                    for (j = 0; j <= MonEvents - 1; j++)  //for each method - rank BlockRank[plot no, method no]
                    {
                        rank = 1;
                        tt = 0;
                        rank3 = 0;
                        bool calc = true;

                        // rank becomes 1 plus the number of smaller values in the row, and tt the
                        // number of other equal values.
                        for (k = 0; k <= MonEvents - 1; k++)  //compare the value ReportData(i, j) proper value to all others in plot - worked out rank of value
                        {
                            if (k != j)
                            {
                                if (ReportData[i, j] > ReportData[i, k]) //if true then rank of value increases by 1
                                {
                                    rank = rank + 1;
                                }
                                else if (ReportData[i, j] == ReportData[i, k])  //if its a tie then tt increases by 1
                                {
                                    tt = tt + 1;
                                }

                            }
                        }
                       
                        //checking that the value hasn't been ranked already from a tie - fronm the testrank
                        for (v = 0; v <= k - 1; v++)
                        {
                            // k equals MonEvents after the loop above, so every slot is checked; a
                            // stored equal value means this tie group was counted at an earlier
                            // column.
                            if (testrank[v] == ReportData[i, j])
                            {
                            calc = false;
                            }
                        }

                        //calculating the rank value for the ties - a bit complicated as it jumps ranks
                        if(calc == true)
                        {
                            testrank[j] = ReportData[i, j];
                            rank3 = tt + 1;
                        }
 
                        // rank3 is the tie-group size t for the first column holding a value and 0
                        // for the others, so rank4 sums t^3 once per distinct value. For row {5,
                        // 3, 5} that is 8 + 1 = 9.
                        rank4 = rank4 + (rank3*rank3*rank3);
                        // Ties take the mean of ranks rank through rank + tt. In row {5, 3, 5},
                        // each 5 has rank 2 and tt 1, so both get (2 + 3) / 2 = 2.5.
                        if (tt > 0)
                        {
                            rank2 = rank;

                            for (s = 1; s <= tt; s++)
                            {
                                rank2 = rank2 + rank + s;
                            }

                            BlockRank[i, j] = rank2/(tt + 1);
                        }
                        else
                        {
                            BlockRank[i, j] = rank;
                        }
                    }

                    // The group sizes add up to MonEvents, so rank4 - MonEvents equals the sum of
                    // t^3 - t. That is 9 - 3 = 6 for the row above and 0 for a row without ties.
                    rank5 = rank4 - MonEvents;
                    if (rank5 > 0)
                    {
                        rankSqr = rankSqr + rank5;
                    }
                }

                rank6 = 0;
                for (j = 0; j <= MonEvents - 1; j++)
                {
                    rank = 0;
                    for (i = 0; i <= MaxPlots - 1; i++)
                    {
                        rank = rank + BlockRank[i, j];
                    }

                    RankSums[j] = rank;
                    // Rvalues[j] is the distance from column 0's rank sum, so Rvalues[0] is always
                    // 0 and MultCompTest starts at index 1.
                    Rvalues[j] = Math.Abs(RankSums[0] - RankSums[j]); ;
                    rank6 = rank6 + (rank*rank);
                }

                // With n plots, k columns and rank sums R, the statistic is (12 * sum R^2 - 3 n^2
                // k (k + 1)^2) / (n k (k + 1) - rankSqr / (k - 1)), and a zero divisor gives 0.
                // Example: n = 2, k = 3 and both rows 1, 2, 3 give sums 2, 4, 6 and a sum of
                // squares of 56, so the result is (672 - 576) / 24 = 4.
                if (((MaxPlots*MonEvents*(MonEvents + 1.0) - (1.0/(MonEvents - 1.0))*rankSqr)) == 0.0)
                {
                    ChisqPrime = 0;
                }
                else
                    ChisqPrime = ((12.0*rank6 - 3.0*(MaxPlots*MaxPlots)*MonEvents*((MonEvents + 1.0)*(MonEvents + 1.0))))/
                                 ((MaxPlots*MonEvents*(MonEvents + 1.0) - (1.0/(MonEvents - 1.0))*rankSqr));

        }
        catch (Exception ex)
        {
            // On failure RankSums, Rvalues and ChisqPrime may be only partly written.
            ExceptionHandling.LogExceptionInFunction(ex, false);
        }
    }

        /// <summary>
        /// Produces a label PvalueStr and a number Pvalue for ChiSqPrime. Two columns, more than
        /// six columns and large plot counts use gammq with (k - 1) / 2 and half the statistic.
        /// Smaller designs read the exact table at row MaxPlots - 1, so MaxPlots must be at least 2
        /// there.
        /// </summary>
        public void FriedmanPvalue(int MaxPlots, int MonEvents, ref double ChiSqPrime, ref string PvalueStr, ref double Pvalue)
    {
        //then calculates the p value from the chisq prime 
        int i;
        double testPvalue = 0, aa, bb;
        // testCode picks the label: 0 for a gammq value, 1 beyond the table's last column, 2 for a
        // table match, 3 for a bracket between two columns.
        int testCode = 0;
        testPvalue = 0;
        aa = 0;
        bb = 0;
        try
        {
            // Two columns have no table; no later branch applies to them, so this value is kept.
            if (MonEvents == 2)
            {
                testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
            }

            // These limits match the last row of each table: 15 plots for three or four columns,
            // 10 for five or six.
            if ((MonEvents == 3 && MaxPlots > 15) || (MonEvents == 4 && MaxPlots > 15) || (MonEvents == 5 && MaxPlots > 10) ||
                (MonEvents == 6 && MaxPlots > 10) || MonEvents > 6)
            {

                testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
            }

            else if (MonEvents == 3)
            {
                // A statistic above column 9, whose header is 0.001, is reported as p < 0.0010.
                if (ChiSqPrime > _FriedmanK3[MaxPlots - 1, 9]) //if chiq is higher than the last value then value is less than max plot
                {
                    testCode = 1;
                    testPvalue = _FriedmanK3[0, 9];
                }
                else
                {
                    for (i = 2; i <= 9; i++) //values from table    
                    {
                        // A match within 0.001 of a tabled value takes that column's header, and
                        // later columns overwrite earlier ones. For three columns and n = 5, 8.4
                        // appears under both 0.02 and 0.01, so 0.01 is used.
                        if (ChiSqPrime < _FriedmanK3[MaxPlots - 1, i] + 0.001 &&
                            ChiSqPrime > _FriedmanK3[MaxPlots - 1, i] - 0.001) //if the chiprime equals the value in the table (alpha)
                        {
                            testCode = 2;
                            testPvalue = _FriedmanK3[0, i]; // - test p value is teh alpha added from the 1st column
                        }
                    }
                }

                if (testCode == 0) //if chiprime value is between 2 table alpha's
                {
                    for (i = 2; i <= 8; i++)
                    {
                        // Strict comparisons place the statistic between adjacent columns. For
                        // three columns and n = 5, 6.0 lies between 5.2 (0.1) and 6.4 (0.05), so
                        // the label reads 0.0500 < p < 0.1000 and Pvalue is 0.1.
                        if (ChiSqPrime > _FriedmanK3[MaxPlots - 1, i] && ChiSqPrime < _FriedmanK3[MaxPlots - 1, i + 1])
                        {
                            testCode = 3;
                            aa = _FriedmanK3[0, i];
                            bb = _FriedmanK3[0, i + 1];
                            testPvalue = aa;
                        }
                    }
                }

                if (testCode == 0) //if its smaller than table probability then is insignificant
                {
                    // Reached when no match or bracket was found, as for a statistic below the
                    // row's first finite value; the approximation then supplies the number.
                    testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
                }
            }
            else if (MonEvents == 4)
            {
                // Same lookup as the three-column block, on the four-column table.
                if (ChiSqPrime > _FriedmanK4[MaxPlots - 1, 9]) //if chiq is highrt than the last value then value is less than max plot
                {
                    testCode = 1;
                    testPvalue = _FriedmanK4[0, 9];
                }
                else
                {
                    for (i = 2; i <= 9; i++) //values from table
                    {
                        if (ChiSqPrime < _FriedmanK4[MaxPlots - 1, i] + 0.001 &&  //is chiesq same as the table value
                            ChiSqPrime > _FriedmanK4[MaxPlots - 1, i] - 0.001)
                        {
                            testCode = 2;
                            testPvalue = _FriedmanK4[0, i];
                        }
                    }
                }

                if (testCode == 0) //if chiprime value is between 2 table alpha's
                {
                    for (i = 2; i <= 8; i++)
                    {
                        if (ChiSqPrime > _FriedmanK4[MaxPlots - 1, i] && ChiSqPrime < _FriedmanK4[MaxPlots - 1, i + 1])
                        {
                            testCode = 3;
                            aa = _FriedmanK4[0, i];
                            bb = _FriedmanK4[0, i + 1];
                            testPvalue = aa;
                        }
                    }
                }

                if (testCode == 0) //if its smaller than table probability then is insignificant
                {
                    testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
                }
            }
            else if (MonEvents == 5)
            {
                // Same lookup on the five-column table; its first two probability columns are all
                // 999, so low statistics reach the fallback.
                if (ChiSqPrime > _FriedmanK5[MaxPlots - 1, 9]) //if chiq is higher than the last value then value is less than max plot
                {
                    testCode = 1;
                    testPvalue = _FriedmanK5[0, 9];
                }
                else
                {
                    for (i = 2; i <= 9; i++) //values from table
                    {
                        if (ChiSqPrime < _FriedmanK5[MaxPlots - 1, i] + 0.001 &&  //is chiesq same as the table value
                            ChiSqPrime > _FriedmanK5[MaxPlots - 1, i] - 0.001)
                        {
                            testCode = 2;
                            testPvalue = _FriedmanK5[0, i];
                        }
                    }
                }

                if (testCode == 0) //if chiprime value is between 2 table alpha's
                {
                    for (i = 2; i <= 8; i++)
                    {
                        if (ChiSqPrime > _FriedmanK5[MaxPlots - 1, i] && ChiSqPrime < _FriedmanK5[MaxPlots - 1, i + 1])
                        {
                            testCode = 3;
                            aa = _FriedmanK5[0, i];
                            bb = _FriedmanK5[0, i + 1];
                            testPvalue = aa;
                        }
                    }
                }
                if (testCode == 0) //if its smaller than table probability then is insignificant
                {
                    testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
                }
            }
            else if (MonEvents == 6)
            {
                // Same lookup on the six-column table.
                if (ChiSqPrime > _FriedmanK6[MaxPlots - 1, 9]) //if chiq is highrt than the last value then value is less than max plot
                {
                    testCode = 1;
                    testPvalue = _FriedmanK6[0, 9];
                }
                else
                {
                    for (i = 2; i <= 9; i++) //values from table
                    {
                        if (ChiSqPrime < _FriedmanK6[MaxPlots - 1, i] + 0.001 &&  //is chiesq same as the table value
                            ChiSqPrime > _FriedmanK6[MaxPlots - 1, i] - 0.001)
                        {
                            testCode = 2;
                            testPvalue = _FriedmanK6[0, i];
                        }
                    }
                }

                if (testCode == 0) //if chiprime value is between 2 table alpha's
                {
                    for (i = 2; i <= 8; i++)
                    {
                        if (ChiSqPrime > _FriedmanK6[MaxPlots - 1, i] && ChiSqPrime < _FriedmanK6[MaxPlots - 1, i + 1])
                        {
                            testCode = 3;
                            aa = _FriedmanK6[0, i];
                            bb = _FriedmanK6[0, i + 1];
                            testPvalue = aa;
                        }
                    }
                }
               
                if (testCode == 0) //if its smaller than table probability then is insignificant
                {
                    testPvalue = IncompleteGamma.gammq(((MonEvents - 1)/2.0), (ChiSqPrime/2.0));
                }
            }

            // Values print at width 7 with four decimals, so 0.05 appears padded as 0.0500.
            if (testCode == 0 || testCode == 2)
            {
                PvalueStr = (string.Format("p = {0,7:F4}", testPvalue));
            }
            else if (testCode == 1)
            {
                PvalueStr = (string.Format("p < {0,7:F4}", testPvalue));
            }
            else if (testCode == 3)
            {
                PvalueStr = string.Format("{0,7:F4} < p < {1,7:F4}", bb, aa);
            }
            else if (testCode == 4)
            {
                PvalueStr = string.Format("p > {0,7:F4}", testPvalue);
            }
            // For a bracket Pvalue carries the larger end aa, and for p < 0.0010 it carries 0.001.
            // With fewer than two columns no branch runs and it stays 0.
            Pvalue = testPvalue;
           

        }
        catch (Exception ex)
        {
            ExceptionHandling.LogExceptionInFunction(ex, false);
        }
    }


        /// <summary>
        /// Classifies each column's rank-sum distance from column 0, taken from Friedman's Rvalues.
        /// Large designs compare the distance with a multiplier times sqrt(n k (k + 1) / 6); three
        /// columns up to 18 plots and four up to 5 plots read exact values from the tables. Fills
        /// MCPvalues, a text line and a significance code for every index from 1.
        /// </summary>
        public void MultCompTest(int MaxPlots, int MonEvents, string[] MonEventHeaders, 
         double[] Rvalues, ref double[] MCPvalues, ref string[] MCPValuesStr, ref int[] MCPvaluesSig)
        { 
            int j;
            // insig stays 0 for table lookups. Otherwise it records the band (1 for 0.01, 2 for
            // 0.05, 3 for neither), which picks the text format and keeps band 3 from getting code
            // 1.
            int[] insig = new int[MonEvents];
        //Chapter 11 - multiple comparisons test...
        try
        {
        if( ( MonEvents == 3 && MaxPlots > 18 ) || ( MonEvents == 4 && MaxPlots > 5 ) || MonEvents >= 5 )
        {
          for (j = 1; j <= MonEvents - 1 ; j++)
          {
              int xa;
              // xa picks the row-0 column for k - 1 comparisons: counts up to 12 use their own
              // column, 13 and 14 use 12, 15 to 19 use 15, and 20 or more use 20.
              if(MonEvents - 1 <= 12)
              {   xa = MonEvents - 1; }
              else if(MonEvents - 1 > 12 && MonEvents - 1 < 15)
              {   xa = 12;  }
              else if(MonEvents - 1 >= 15 && MonEvents - 1 < 20)
              {   xa = 13; }
              else
              {    xa = 14; }
                // Example: k = 5 and n = 10 give xa = 4 and sqrt(50) = 7.071, so the thresholds
                // are 3.00 * 7.071 = 21.21 for 0.01 and 2.44 * 7.071 = 17.25 for 0.05.
                if (Rvalues[j] >= _LSApprox_01[1,xa]*Math.Sqrt(MaxPlots*MonEvents*(MonEvents + 1.0)/6.0))
                {
                    MCPvalues[j] = 0.01;
                    insig[j] = 1;
                }
                else if (Rvalues[j] >= _LSApprox_05[1, xa]*Math.Sqrt(MaxPlots*MonEvents*(MonEvents + 1.0)/6.0))
                {
                    MCPvalues[j] = 0.05;
                    insig[j] = 2;
                } 
                else
                {
                    // Below both thresholds the value is still 0.05, but insig = 3 makes it print
                    // as p > 0.0500 and get code 0.
                    MCPvalues[j] = 0.05;
                    insig[j] = 3;
                }
            }

        }
        else if (MonEvents == 3)
        {
          for(j = 1; j <= MonEvents -1;j++)
          {
              // Differences over 25, or exactly 999, are given 0 rather than looked up.
              if(Rvalues[j] > 25 || Rvalues[j] == 999)
              {
                MCPvalues[j] = 0;
              }
              else
              {
                // The column is the truncated difference plus 1, so R = 4.5 reads column 5, whose
                // header is 4.
                MCPvalues[j] = _MultCompK3[MaxPlots - 1, (int)Rvalues[j] + 1];
              }
            }
        }
        else if (MonEvents == 4)
        {
          for(j = 1;j <= MonEvents - 1;j++)
          {
              if(Rvalues[j] > 25 || Rvalues[j] == 999)
              {
                MCPvalues[j] = 0;
              }
              else
              {
                // Same lookup on the four-column table, whose rows end at column 16.
                MCPvalues[j] = _MultCompK4[MaxPlots - 1, (int)Rvalues[j] + 1];
              }
            }
        }

        // Each text line names column 0 and column j, then states the value or band and ends with
        // a newline.
        for (j = 1; j <= MonEvents - 1; j++) 
        {
            if (insig[j] == 0)
            {
                MCPValuesStr[j] = string.Format("{0} to {1}: p = {2,6:F4}\n", MonEventHeaders[0], MonEventHeaders[j], MCPvalues[j]);
            }
            else if (insig[j] == 1)
            {
                MCPValuesStr[j] = string.Format("{0} to {1}: p <= {2,6:F4}\n", MonEventHeaders[0], MonEventHeaders[j], MCPvalues[j]);
            }
            else if (insig[j] == 2)
            {
                MCPValuesStr[j] = string.Format("{0} to {1}: 0.01 < p <= 0.05\n", MonEventHeaders[0], MonEventHeaders[j]);
            }
            else if (insig[j] == 3)
            {
                MCPValuesStr[j] = string.Format("{0} to {1}: p > {2,6:F4}\n", MonEventHeaders[0], MonEventHeaders[j], MCPvalues[j]);
            }
        }
        for (j = 1; j <= MonEvents - 1; j++)
        {
            // Code 2 is given at or below 0.01 and code 1 at or below 0.05 outside band 3, else 0.
            // A value of 0 from an out-of-range difference therefore gets code 2.
            if (MCPvalues[j] <= 0.01) //if siginif at alpha = 0.01 then signif = 2
            {
                MCPvaluesSig[j] = 2;
                
            }
            else if (MCPvalues[j] <= 0.05 && insig[j] != 3)
            {
                MCPvaluesSig[j] = 1;
            }
            else
                MCPvaluesSig[j] = 0;
            }
        }
        catch (Exception ex)
        {
            // After a failure, columns not yet reached keep whatever the caller's arrays held.
            ExceptionHandling.LogExceptionInFunction(ex, false);
        }
    }
        #endregion
    }
}
