/*
 * Statistics export kinds: Infant is 0, PreSchool is 1 and LeavingSchool is 2.
 */
namespace PrireRel.ObdeRa.Export
{
    public enum StatisticsExportTypes
    {
        Infant,
        PreSchool,
        LeavingSchool
    }
}
