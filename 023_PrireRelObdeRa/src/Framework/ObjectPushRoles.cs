namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Push types that embedded schema functions send to the wrapper that launched them; the
    /// wrappers read the pushed guid, course and business manager, and all schema pushes carry 1.
    /// </summary>
    public enum ObjectPushRole
    {
        InitiateChild = 1
    }

    public enum ObjectPushEventEnum
    {
        EstablishingVisitationJournalAdded = 1
    }
}
