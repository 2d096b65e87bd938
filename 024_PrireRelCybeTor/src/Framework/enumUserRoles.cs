using System;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumUserRoles.
    /// </summary>
    /// 
    [Flags]
    public enum enumUserRoles
    {
        None = 0,
        /// <summary>
        /// Admin is 7, Dentist | Student | Assistant, not a bit of its own.
        /// </summary>
        Admin = 7,
        Dentist = 1,
        Student = 2,
        Assistant = 4,
        /// <summary>
        /// Accounting is 15: every other role plus bit 8, so HasFlag(Admin) is true for it.
        /// </summary>
        Accounting = 15
    }
}
