namespace PrireRel.Framework
{
    /// <summary>
    /// One help entry offered by an IHelpObjectDataSource. No caller reads any member of it yet.
    /// </summary>
    public class HelpObject
    {
    }
}
