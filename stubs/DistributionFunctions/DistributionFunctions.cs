// Stand-in for the outside library "DistributionFunctions" (incomplete beta and gamma functions),
// which no package registry serves. Only the two members that part 007 calls; the work is handed
// on to MathNet.Numerics.
using MathNet.Numerics;

namespace DistributionFunctions
{
    public static class IncompleteBeta
    {
        /// <summary>The regularized incomplete beta function I_x(a, b).</summary>
        public static double betai(double a, double b, double x)
        {
            return SpecialFunctions.BetaRegularized(a, b, x);
        }
    }

    public static class IncompleteGamma
    {
        /// <summary>The upper regularized incomplete gamma function Q(a, x) = 1 - P(a, x).</summary>
        public static double gammq(double a, double x)
        {
            return SpecialFunctions.GammaUpperRegularized(a, x);
        }
    }
}
