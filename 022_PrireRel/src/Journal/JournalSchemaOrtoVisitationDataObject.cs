/*
 * Holds one orthodontic visitation form as plain fields and fills them from a stored result tree.
 * setFromResult takes the first array element as the header, sorts its sub-results and matches
 * each row's ResultType against the private element constants. Each matching row is read through
 * an archetype wrapper: a date, a class id, a string or a yes/no value, chosen per field. Rows
 * whose type matches no constant are skipped, and fields with no matching row keep their defaults.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.Framework;
using static PrireRel.Framework.Statics;

using PrireRel.Journal.ArcheTypes;

using NullableTypes;

namespace PrireRel.Journal
{
    public class JournalSchemaOrtoVisitationDataObject : JournalSchemaDataObject
    {
        /*
         * DataObject Must be a one to one representation of its respective classtype
         */

        public DateTime DateOfVisitation;

        /// <summary>
        /// Holds a class id read through KlassSimple, not free text.
        /// </summary>
        public String OrtoStatus;
        public String Risk;
        public String Reason;

        /// <summary>
        /// The string fields stay null when no row of their type is present.
        /// </summary>
        public String DentitionDistal;
        public String DentitionMessial;
        public String DentitionAbnormalities;
        public String Agenesi;
        public String Visitated;
        public String Ecopi;
        public String Inverted;
        public String Sagital6Right;
        public String Sagital3Right;
        public String Sagital6Left;
        public String Sagital3Left;
        public String HorizontalOverbite;
        public String VerticalOverbite;

        /// <summary>
        /// The four bite flags start false and stay false if their row is absent.
        /// </summary>
        public bool CrossbiteRight = false;
        public bool CrossbiteLeft = false;

        public bool ScissorbiteRight = false;
        public bool ScissorbiteLeft = false;

        public String MuscularIssues;
        public String RoofOfMouthBiting;
        public String MouthHygiene;
        public String JointIssues;
        public String LipClosure;
        public String Motivation;
        public String Leading;
        public String TounguePressure;

        public String Other;
        public String Remarks;

        /// <summary>
        /// Six slots: index 0 to 2 are the upper jaw right, incisives and left, and 3 to 5 are the
        /// same order for the lower jaw. A slot stays null when its row is absent.
        /// </summary>
        public String[] Spacing = new String[6];

        /*
        If there's an element missing, firs thing to check is the ElementType consts!
        */
        private const string ELEM_DATE                                = "TMTDFA001";
        /// <summary>
        /// setFromResult compares each row's ResultType to these codes. A row whose code is not
        /// listed here is skipped.
        /// </summary>
        private const string ELEM_ORTO_STATUS                         = "TMTDFA002";
        private const string ELEM_RISK                                = "TMTDFA003";
        private const string ELEM_REASON                              = "TMTDFA004";
        private const string ELEM_DENTITION_DISTAL                    = "TMTDFA005";
        private const string ELEM_DENTITION_MESSIAL                   = "TMTDFA006";
        private const string ELEM_DENTITION_ABNORMALITIES             = "TMTDFA007";
        private const string ELEM_AGENESI                             = "TMTDFA008";
        private const string ELEM_VISITATED                           = "TMTDFA009";
        private const string ELEM_ECTOPI                              = "TMTDFA010";
        private const string ELEM_INVERTED                            = "TMTDFA011";
        private const string ELEM_SAG_6_RIGHT                         = "TMTDFA012";
        private const string ELEM_SAG_3_RIGHT                         = "TMTDFA013";
        private const string ELEM_SAG_6_LEFT                          = "TMTDFA014";
        private const string ELEM_SAG_3_LEFT                          = "TMTDFA015";
        private const string ELEM_HORIZONTAL_OVERBITE                 = "TMTDFA016";
        private const string ELEM_VERTICAL_OVERBITE                   = "TMTDFA017";
        private const string ELEM_CROSSBITE_RIGHT                     = "TMTDFA018";
        private const string ELEM_CROSSBITE_LEFT                      = "TMTDFA019";
        private const string ELEM_SCISSORBITE_LEFT                    = "TMTDFA020";
        private const string ELEM_SCISSORBITE_RIGHT                   = "TMTDFA021";
        private const string ELEM_MUSCULAR_ISSUES                     = "TMTDFA028";
        private const string ELEM_ROOF_OF_MOUTH_BITING                = "TMTDFA030";
        private const string ELEM_MOUTH_HYGIENE                       = "TMTDFA031";
        private const string ELEM_JOINT_ISSUES                        = "TMTDFA032";
        private const string ELEM_LIP_CLOSURE                         = "TMTDFA033";
        private const string ELEM_MOTIVATION                          = "TMTDFA034";
        private const string ELEM_LEADING                             = "TMTDFA035";
        private const string ELEM_TOUNGUE_PRESSURE                    = "TMTDFA036";
        private const string ELEM_OTHER                               = "TMTDFA037";
        private const string ELEM_REMARKS                             = "TMTDFA038";
        private const string ELEM_SPACING_RIGHT_UPPERJAW              = "TMTDFA022";
        private const string ELEM_SPACING_INCISIVES_UPPERJAW          = "TMTDFA023";
        private const string ELEM_SPACING_LEFT_UPPERJAW               = "TMTDFA024";
        private const string ELEM_SPACING_RIGHT_LOWERJAW              = "TMTDFA025";
        private const string ELEM_SPACING_INCISIVES_LOWERJAW          = "TMTDFA026";
        private const string ELEM_SPACING_LEFT_LOWERJAW               = "TMTDFA027";
       
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            return null;
        }

        public override void setFromResult(JournalInterventionResultObject[] JIROS)
        {
            // Only element 0 is read; the rest of the array is ignored. A null or empty array
            // throws before any field is set.
            JournalInterventionResultObject jiro = JIROS[0]; //First object is the header object
            // The sort works on the header's own list in place, so any other holder of SubResults
            // sees the new order too.
            List<JournalInterventionResultObject> results = jiro.SubResults;
            results.Sort(new InterventionResultSorter());
            // The codes are distinct, so a row matches at most one test. When two rows share a
            // type, each match overwrites the field: with dates A then B in sorted order,
            // DateOfVisitation ends as B.
            foreach (JournalInterventionResultObject row in results)
            {
                /* TMTDFA001*/ if (row.ResultType == ELEM_DATE) { DateOfVisitation = new ArcheTypes.DateSimple(row).DateValue; }
                /* TMTDFA002*/ if (row.ResultType == ELEM_ORTO_STATUS) { OrtoStatus = new ArcheTypes.KlassSimple(row).KlassIdValue; }
                /* TMTDFA003*/ if (row.ResultType == ELEM_RISK) { Risk = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA004*/ if (row.ResultType == ELEM_REASON) { Reason = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA005*/ if (row.ResultType == ELEM_DENTITION_DISTAL) { DentitionDistal = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA006*/ if (row.ResultType == ELEM_DENTITION_MESSIAL) { DentitionMessial = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA007*/ if (row.ResultType == ELEM_DENTITION_ABNORMALITIES) { DentitionAbnormalities = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA008*/ if (row.ResultType == ELEM_AGENESI) { Agenesi = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA009*/ if (row.ResultType == ELEM_VISITATED) { Visitated = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA010*/ if (row.ResultType == ELEM_ECTOPI) { Ecopi = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA011*/ if (row.ResultType == ELEM_INVERTED) { Inverted = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA012*/ if (row.ResultType == ELEM_SAG_6_RIGHT) { Sagital6Right = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA013*/ if (row.ResultType == ELEM_SAG_3_RIGHT) { Sagital3Right = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA014*/ if (row.ResultType == ELEM_SAG_6_LEFT) { Sagital6Left = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA015*/ if (row.ResultType == ELEM_SAG_3_LEFT) { Sagital3Left = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA016*/ if (row.ResultType == ELEM_HORIZONTAL_OVERBITE) { HorizontalOverbite = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA017*/ if (row.ResultType == ELEM_VERTICAL_OVERBITE) { VerticalOverbite = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA019*/ if (row.ResultType == ELEM_CROSSBITE_LEFT) { CrossbiteLeft = new ArcheTypes.BinarySimple(row).BinaryValue; }
                /* TMTDFA018*/ if (row.ResultType == ELEM_CROSSBITE_RIGHT) { CrossbiteRight = new ArcheTypes.BinarySimple(row).BinaryValue; }
                /* TMTDFA020*/ if (row.ResultType == ELEM_SCISSORBITE_LEFT) { ScissorbiteLeft = new ArcheTypes.BinarySimple(row).BinaryValue; }
                /* TMTDFA021*/ if (row.ResultType == ELEM_SCISSORBITE_RIGHT) { ScissorbiteRight = new ArcheTypes.BinarySimple(row).BinaryValue; }
                /* TMTDFA028*/ if (row.ResultType == ELEM_MUSCULAR_ISSUES) { MuscularIssues = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA030*/ if (row.ResultType == ELEM_ROOF_OF_MOUTH_BITING) { RoofOfMouthBiting = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA031*/ if (row.ResultType == ELEM_MOUTH_HYGIENE) { MouthHygiene = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA032*/ if (row.ResultType == ELEM_JOINT_ISSUES) { JointIssues = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA033*/ if (row.ResultType == ELEM_LIP_CLOSURE) { LipClosure = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA034*/ if (row.ResultType == ELEM_MOTIVATION) { Motivation = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA035*/ if (row.ResultType == ELEM_LEADING) { Leading = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA036*/ if (row.ResultType == ELEM_TOUNGUE_PRESSURE) { TounguePressure = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA037*/ if (row.ResultType == ELEM_OTHER) { Other = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA038*/ if (row.ResultType == ELEM_REMARKS) { Remarks = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA022*/ if (row.ResultType == ELEM_SPACING_RIGHT_UPPERJAW) { Spacing[0] = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA023*/ if (row.ResultType == ELEM_SPACING_INCISIVES_UPPERJAW) { Spacing[1] = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA024*/ if (row.ResultType == ELEM_SPACING_LEFT_UPPERJAW) { Spacing[2] = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA025*/ if (row.ResultType == ELEM_SPACING_RIGHT_LOWERJAW) { Spacing[3] = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA026*/ if (row.ResultType == ELEM_SPACING_INCISIVES_LOWERJAW) { Spacing[4] = new ArcheTypes.StrSimple(row).StringValue; }
                /* TMTDFA027*/ if (row.ResultType == ELEM_SPACING_LEFT_LOWERJAW) { Spacing[5] = new ArcheTypes.StrSimple(row).StringValue; }
            }

        }

        //This function returns the associated "root type" in this JournalSchema
        //this is the interventionresulttype our "headerobject" represents
        protected override String GetResultType()
        {
            // Returns a fixed literal as the root result type for this schema.
            return "ExampleSKS";
        }

    }
}
