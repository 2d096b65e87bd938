/*
 * Age groups in order, from Zero as 0 to PostSchool as 3.
 */
namespace PrireRel.ObdeRa.Child.BM
{
    public enum AgeGroups
    {
        Zero,
        Five,
        PreSchool,
        PostSchool
    }
}
