namespace PrireRel.ObdeRa.Parent.BM.EPDSSchema
{
    /// <summary>
    /// Which of the EPDS screenings a schema holds (first, second or third time).
    /// </summary>
    public enum enmEPDSSchemaType
    {
        EPDS_1,
        EPDS_2,
        EPDS_3,
        FirstTime = EPDS_1,
        SecondTime = EPDS_2,
        ThirdTime = EPDS_3
    }
}
