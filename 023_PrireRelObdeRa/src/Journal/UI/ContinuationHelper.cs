/*
 * Static helpers for journal continuation entries: one maps each continuation type to the category
 * it belongs to, and one decides whether an entry may still be saved. Neither keeps any state.
 */
using PrireRel.ObdeRa.Framework;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Journal.UI
{
    class ContinuationHelper
    {

        /// <summary>
        /// Most types map to Healthcare, and so does any type not listed, through the default case.
        /// The bvl flag matters only for the two consent types. Examples: MedicalExamination and
        /// NetworkMeeting give Doctor, and IndividualConsent with bvl true gives ConsentBVL.
        /// </summary>
        public static BM.enumContinuationCategory ContinuationTypeToContinuationCategory(BM.enumContinuationType continuationType, bool bvl)
        {
            switch (continuationType)
            {
                case BM.enumContinuationType.AdministrativeNote:
                    return BM.enumContinuationCategory.Administration;
                case BM.enumContinuationType.ChildsBook:
                    return BM.enumContinuationCategory.Healthcare;                    
                case BM.enumContinuationType.Consultation:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.PhysicalExamination:
                    return BM.enumContinuationCategory.PhysicalTherapist;
                case BM.enumContinuationType.Guidance:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.HomeVisit:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.Konsultation:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.Note:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.MedicalExamination:
                    return BM.enumContinuationCategory.Doctor;
                case BM.enumContinuationType.DietitianNote:
                    return BM.enumContinuationCategory.Dietician;
                case BM.enumContinuationType.OccupationalNote:
                    return BM.enumContinuationCategory.OccupationalTherapist;
                case BM.enumContinuationType.Besoegspakke:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.NetworkMeeting:
                    return BM.enumContinuationCategory.Doctor;
                case BM.enumContinuationType.MarteMeo:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.RoutineSupport:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.Observation:
                    return BM.enumContinuationCategory.Healthcare;
                // The two consent types share one branch. bvl picks Consent when false and
                // ConsentBVL when true.
                case BM.enumContinuationType.GeneralConsent:
                case BM.enumContinuationType.IndividualConsent:
                    if (!bvl)
                    {
                        return BM.enumContinuationCategory.Consent;
                    }
                    else
                    {
                        return BM.enumContinuationCategory.ConsentBVL;
                    }
                case BM.enumContinuationType.ParentSolution:
                    return BM.enumContinuationCategory.Healthcare;
                case BM.enumContinuationType.Activity:
                    return BM.enumContinuationCategory.Activity;
                // Any enum member not named above, including one added later, falls into
                // Healthcare without any notice.
                default:
                    return BM.enumContinuationCategory.Healthcare;
            }
        }

        /// <summary>
        /// The checks run in a fixed order: first the time window through
        /// UIHelper.AllowJournalEdit(ci.Date), then the creator. The first failure returns false.
        /// Unless silent is set, it also shows a Danish message saying that the 24 hours have
        /// passed or that only the note's creator may edit it. ci must not be null, since its Date
        /// is read at once.
        /// </summary>
        public static bool AllowSave(BM.ContinuationItem ci, bool silent)
        {
            if (!UIHelper.AllowJournalEdit(ci.Date))
            {
                if (!silent) MessageBox.Show("De 24 timer er overskredet.");
                return false;
            }
            else if (PrireRel.Framework.Statics.TMCUser.UserId != (ci.Creator?.Id))
            {
                // When Creator is null, the ?. operator makes the right-hand side null, so the
                // comparison fails unless the current user id is itself null, and the save is
                // refused.
                if (!silent) MessageBox.Show("Notatet kan kun rettes af person der har oprettet det.");
                return false;
            }
            return true;
        }

    }
}
