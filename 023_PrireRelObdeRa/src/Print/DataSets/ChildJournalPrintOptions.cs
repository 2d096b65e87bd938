/*
 * Carries which sections of a child journal to print, plus an optional date range for the
 * continuation section. The constructor turns every section flag on and leaves the range without
 * bounds. MedComMessages is the one flag the constructor leaves alone, so it starts false.
 */
using System;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class ChildJournalPrintOptions
    {
        public ChildJournalPrintOptions()
        {
            BasicInfo = true;
            FamilyInfo = true;
            Diet = true;
            Health = true;
            Growth = true;
            Continuation = true;
            // Both bounds start null, so no range is given unless a caller sets one.
            ContinuationRangeBegin = null;
            ContinuationRangeEnd = null;
            MaternityVisit = true;
            EstablishingVisitation = true;
            TwoToThreeMonthVisit = true;
            FourToSixMonthVisit = true;
            EightToTenMonthVisit = true;
            Development = true;
            IntroductorySchooling = true;
            PreSchoolHealth = true;
            PreSchoolQuestion = true;
            PreSchoolSightHearing = true;
            LeavingSchool = true;
        }

        public bool BasicInfo { get; set; }
        public bool FamilyInfo { get; set; }
        public bool Diet { get; set; }
        public bool Health { get; set; }
        public bool Growth { get; set; }
        public bool Continuation { get; set; }
        public DateTime? ContinuationRangeBegin { get; set; }
        public DateTime? ContinuationRangeEnd { get; set; }
        public bool MaternityVisit { get; set; }
        public bool EstablishingVisitation { get; set; }
        public bool TwoToThreeMonthVisit { get; set; }
        public bool FourToSixMonthVisit { get; set; }
        public bool EightToTenMonthVisit { get; set; }
        public bool Development { get; set; }
        public bool IntroductorySchooling { get; set; }
        public bool PreSchoolHealth { get; set; }
        public bool PreSchoolQuestion { get; set; }
        public bool PreSchoolSightHearing { get; set; }
        public bool LeavingSchool { get; set; }
        public bool MedComMessages { get; set; }
    }
}
