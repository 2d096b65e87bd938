/*
 * Visitation type codes A1 to D1, with default values 0 to 3.
 */
namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    public enum enumVisitationType
    {
        A1,
        B1,
        C1,
        D1
    }
}
