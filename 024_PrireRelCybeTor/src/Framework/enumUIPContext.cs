/*
 * Flag values for the context a UIP is wrapped in.
 */
using System;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumUIPContext.
    /// </summary>
    [Flags]
    public enum enumUIPContext
    {
        None   = 0x0080,
        System = 0x0001,
        Patient = 0x0002,
        Tool = 0x0004,
        PatientJournal = 0x0008,
        WebSchema = 0x0100,
        User = 0x0010,
        /// <summary>
        /// Equals User plus PatientJournal, so HasFlag of either is true.
        /// </summary>
        OperatorInfo   = 0x0018,
        Dentist = 0x0020,
        Blank = 0x0040
    }
}
