/*
 * Exposes a journal result as a class identifier value and a yes/no flag, both stored as finding
 * entries through the base class's single-value accessors. The identifier's path ends in the
 * result type; the flag is written as "0" or "1" under the is-present path.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.Journal.ArcheTypes
{
    public class KlassAndTristate : ArcheTypeResult
    {
        public KlassAndTristate(String KlassId, String _KlassIdValue, Boolean _Binary)
            : base(KlassId)
        {
            // The list is created before the setters below write the two values.
            Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            KlassIdValue = _KlassIdValue;
            BinaryValue = _Binary;
        }

        public KlassAndTristate(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public String KlassIdValue
        {
            get
            {
                return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType).Value.ToString();
            }
            set
            {
                setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + Jiro.ResultType, value);
            }
        }

        public Boolean BinaryValue
        {
            get
            {
                Int32 c = 0;
                try
                {
                    c = Convert.ToInt32(getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ISPRESENT).Value);
                }
                catch (Exception)
                {
                    // A missing or non-numeric entry reads as false instead of throwing.
                    return false;
                }

                // Any nonzero number, such as 2, reads as true.
                if (c == 0)
                {
                    return false;
                }
                else
                {
                    return true;
                }
            }
            set
            {
                // The getter converts this text back with Convert.ToInt32.
                if (! value)
                {
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ISPRESENT, "0");
                }
                else
                {
                    setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ISPRESENT, "1");
                }
            }
        }
    }
}
