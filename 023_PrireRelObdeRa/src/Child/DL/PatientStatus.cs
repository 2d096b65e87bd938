namespace PrireRel.ObdeRa.Child.DL
{
    /// <summary>
    /// Values of a child's status and secondary status ("category" and "secondaryCategory").
    /// </summary>
    public enum PatientStatus
    {
        Deceased = 8
    }
}
