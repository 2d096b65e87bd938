namespace PrireRel.ObdeRa.Child.DL
{
    /// <summary>
    /// Values of ChildObject.Gender: creating a child stores 1 for a boy and 0 for a girl; any
    /// other value counts as unknown.
    /// </summary>
    public enum Gender
    {
        Girl = 0,
        Boy = 1,
        Unknown = 2
    }
}
