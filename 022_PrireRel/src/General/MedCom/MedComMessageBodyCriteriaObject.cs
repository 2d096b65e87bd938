namespace PrireRel.General.MedCom
{
    /// <summary>
    /// Criteria used when searching for medcom message bodies
    /// </summary>
    public class MedComMessageBodyCriteriaObject : MedComMessageBodyObject
    {
    }
}
