namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumUserType.
    /// </summary>
    public enum enumUserType
    {
        /// <summary>
        /// Unset is -1, so 0 is no named type.
        /// </summary>
        Undefined = -1,
        Administrator = 1,
        Dentist = 2,
        Secretary = 3,
        Student = 4
    }
}
