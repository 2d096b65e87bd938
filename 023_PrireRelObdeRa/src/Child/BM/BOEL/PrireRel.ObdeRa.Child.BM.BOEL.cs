/*
 * Two type values: BOEL_1 is 0 and BOEL_2 is 1.
 */
namespace PrireRel.ObdeRa.Child.BM.BOEL
{
    public enum enumBOELType
    {
        BOEL_1,
        BOEL_2
    }
}
