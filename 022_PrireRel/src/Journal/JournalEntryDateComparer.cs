/*
 * Orders journal entries with later dates first, for a non-generic Sort. It uses each entry's
 * InterventionStatusDocumented when present and falls back to DiagnosisStatusDocumented otherwise.
 */
using System;
using System.Collections;

namespace PrireRel.Journal
{
    public class JournalEntryDateComparer : IComparer
    {
        // Specify the Sort method to sort the JournalEntryObjects.
        public int Compare(Object x, Object y)
        {
            JournalEntryObject JEO_x = (JournalEntryObject)x;
            JournalEntryObject JEO_y = (JournalEntryObject)y;

            if (JEO_x.InterventionStatusDocumented.HasValue &&
                JEO_y.InterventionStatusDocumented.HasValue)
            {
                // Comparing y to x, not x to y, is what makes the order descending.
                return JEO_y.InterventionStatusDocumented.Value.CompareTo(JEO_x.InterventionStatusDocumented);
            }
            else if (!JEO_x.InterventionStatusDocumented.HasValue &
                      JEO_y.InterventionStatusDocumented.HasValue)
            {
                // When only y has an intervention date, it is weighed against x's diagnosis date,
                // so entries of both kinds interleave on one timeline.
                return JEO_y.InterventionStatusDocumented.Value.CompareTo(JEO_x.DiagnosisStatusDocumented);
            }
            else if (JEO_x.InterventionStatusDocumented.HasValue &
                      !JEO_y.InterventionStatusDocumented.HasValue)
            {
                // Negating x-against-y keeps the same descending direction as the other branches.
                return -JEO_x.InterventionStatusDocumented.Value.CompareTo(JEO_y.DiagnosisStatusDocumented);
            }

            return JEO_y.DiagnosisStatusDocumented.Value.CompareTo(JEO_x.DiagnosisStatusDocumented.Value);
            


        }
    }

}
