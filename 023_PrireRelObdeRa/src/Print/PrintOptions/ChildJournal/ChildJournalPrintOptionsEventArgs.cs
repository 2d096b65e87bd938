/*
 * Carries the user's section choices from the print options control to its handler. It has the
 * same flags and continuation range as ChildJournalPrintOptions, plus PrintToDocumentStore, which
 * chooses saving a PDF over printing. The constructor sets nothing, so every flag starts false and
 * both range bounds start null, unlike ChildJournalPrintOptions.
 */
using System;

namespace PrireRel.ObdeRa.Print.PrintOptions.ChildJournal
{
    public class ChildJournalPrintOptionsEventArgs : EventArgs
    {
        public Boolean BasicInfo { get; set; }
        public Boolean FamilyInfo { get; set; }
        public Boolean Diet { get; set; }
        public Boolean Health { get; set; }
        public Boolean Growth { get; set; }
        public Boolean Continuation { get; set; }
        public DateTime? ContinuationRangeBegin { get; set; }
        public DateTime? ContinuationRangeEnd { get; set; }
        public Boolean MaternityVisit { get; set; }
        public Boolean EstablishingVisitation { get; set; }
        public Boolean TwoToThreeMonthVisit { get; set; }
        public Boolean FourToSixMonthVisit { get; set; }
        public Boolean EightToTenMonthVisit { get; set; }
        public Boolean Development { get; set; }
        public Boolean IntroductorySchooling { get; set; }
        public Boolean PreSchoolHealth { get; set; }
        public Boolean PreSchoolQuestion { get; set; }
        public Boolean PreSchoolSightHearing { get; set; }
        public Boolean LeavingSchool { get; set; }
        public Boolean MedComMessages { get; set; }
        public Boolean PrintToDocumentStore { get; set; }
        public ChildJournalPrintOptionsEventArgs()
            : base()
        {
        }
    }
}
