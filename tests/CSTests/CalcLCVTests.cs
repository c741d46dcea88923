/*
 * Checks CalcLCV.getSubstituteCnt by its status code and out array. A valid call returns 0 and one
 * count per input value, in the caller's order. A null array, an empty array or one holding a zero
 * returns -1, more than 256 values returns -2, and each such refusal leaves counts null.
 */
using System.Linq;
using LcvLib;
using Xunit;

namespace CSTests
{
    public class CalcLCVTests
    {
        [Fact]
        public void SubstituteCountsFollowTheCallersOrderWithRepeats()
        {
            int[] counts;
            int status = CalcLCV.getSubstituteCnt(new[] { 500, 1, 20, 2, 5, 200, 10, 50, 100, 20 }, out counts);
            Assert.Equal(0, status);
            // The two 20s, at positions 2 and 9, each get their own count of 1, so repeats are
            // counted per position and not merged.
            Assert.Equal(new[] { 1, 0, 1, 0, 1, 1, 1, 1, 1, 1 }, counts);
        }

        [Theory]
        [InlineData(null, -1)]
        [InlineData(new int[0], -1)]
        [InlineData(new[] { 10, 0, 5 }, -1)]
        public void InvalidFaceValuesAreRefused(int[] fvs, int expected)
        {
            int[] counts;
            Assert.Equal(expected, CalcLCV.getSubstituteCnt(fvs, out counts));
            Assert.Null(counts);
        }

        [Fact]
        public void MoreThan256ValuesAreRefusedButExactly256Pass()
        {
            int[] counts;
            Assert.Equal(-2, CalcLCV.getSubstituteCnt(Enumerable.Range(1, 257).ToArray(), out counts));
            Assert.Null(counts);
            // 256 copies of one value are still accepted, which puts the limit exactly between 256
            // and 257.
            Assert.Equal(0, CalcLCV.getSubstituteCnt(Enumerable.Repeat(5, 256).ToArray(), out counts));
            Assert.Equal(256, counts.Length);
        }
    }
}
