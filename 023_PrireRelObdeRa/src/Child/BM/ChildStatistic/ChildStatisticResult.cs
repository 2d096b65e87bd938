/*
 * Turns statistics rows, given as lists of numeric strings, into named integer counters on one
 * object. Each SetChildStatisticsNN method takes an array of ChildStatisticResultObject, reads
 * only the Data list of the element at index 1, and parses fixed positions of that list into one
 * block of related properties through GetValue. SetChildStatisticsOld fills the blocks in one call
 * from a dictionary whose key k holds the array that SetChildStatisticsk would take. The setters
 * share no state except the properties, so they can run in any order, and each one overwrites only
 * its own block.
 */
using System.Collections.Generic;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.BM.ChildStatistic
{
    /// <summary>
    /// Holds the parsed counters as plain mutable int properties with no constructor, so any block
    /// whose setter has not run reads 0. A parsed "0" looks the same, so a caller cannot tell an
    /// unfilled block from a zero count. Where a property ends in 0 to 6, 0 to 3, or PreSchool, 1
    /// to 10 and NoClassLevel, the suffix gives the list position the value came from, with
    /// PreSchool at position 0 and NoClassLevel at position 11.
    /// </summary>
    public class ChildStatisticResult
    {
        /// <summary>
        /// Single value taken from position 0 of the list passed to SetChildStatistics01, or of key
        /// 1 in SetChildStatisticsOld.
        /// </summary>
        public int AmountsOfVisit { get; set; }
        /// <summary>
        /// Homevisit0 to Homevisit6 come from positions 0 to 6 of one seven-item list, read by
        /// SetChildStatistics02 or key 2 of the dictionary; Homevisit3, for example, is l[3].
        /// </summary>
        public int Homevisit0 { get; set; }
        public int Homevisit1 { get; set; }
        public int Homevisit2 { get; set; }
        public int Homevisit3 { get; set; }
        public int Homevisit4 { get; set; }
        public int Homevisit5 { get; set; }
        public int Homevisit6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics26 or key 26, so it is independent of
        /// the Homevisit block above even though both have seven slots.
        /// </summary>
        public int HomevisitNeed0 { get; set; }
        public int HomevisitNeed1 { get; set; }
        public int HomevisitNeed2 { get; set; }
        public int HomevisitNeed3 { get; set; }
        public int HomevisitNeed4 { get; set; }
        public int HomevisitNeed5 { get; set; }
        public int HomevisitNeed6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics28 or key 28.
        /// </summary>
        public int Consultations0 { get; set; }
        public int Consultations1 { get; set; }
        public int Consultations2 { get; set; }
        public int Consultations3 { get; set; }
        public int Consultations4 { get; set; }
        public int Consultations5 { get; set; }
        public int Consultations6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics03 or key 3.
        /// </summary>
        public int AdditionalEffort0 { get; set; }
        public int AdditionalEffort1 { get; set; }
        public int AdditionalEffort2 { get; set; }
        public int AdditionalEffort3 { get; set; }
        public int AdditionalEffort4 { get; set; }
        public int AdditionalEffort5 { get; set; }
        public int AdditionalEffort6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics04 or key 4.
        /// </summary>
        public int HealthcarePersonOwnEffort0 { get; set; }
        public int HealthcarePersonOwnEffort1 { get; set; }
        public int HealthcarePersonOwnEffort2 { get; set; }
        public int HealthcarePersonOwnEffort3 { get; set; }
        public int HealthcarePersonOwnEffort4 { get; set; }
        public int HealthcarePersonOwnEffort5 { get; set; }
        public int HealthcarePersonOwnEffort6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics05 or key 5.
        /// </summary>
        public int ReferredToOther0 { get; set; }
        public int ReferredToOther1 { get; set; }
        public int ReferredToOther2 { get; set; }
        public int ReferredToOther3 { get; set; }
        public int ReferredToOther4 { get; set; }
        public int ReferredToOther5 { get; set; }
        public int ReferredToOther6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics06 or key 6.
        /// </summary>
        public int CrossGroup0 { get; set; }
        public int CrossGroup1 { get; set; }
        public int CrossGroup2 { get; set; }
        public int CrossGroup3 { get; set; }
        public int CrossGroup4 { get; set; }
        public int CrossGroup5 { get; set; }
        public int CrossGroup6 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 6 by SetChildStatistics30 or key 30, the highest key
        /// SetChildStatisticsOld reads.
        /// </summary>
        public int MaternityVisit0 { get; set; }
        public int MaternityVisit1 { get; set; }
        public int MaternityVisit2 { get; set; }
        public int MaternityVisit3 { get; set; }
        public int MaternityVisit4 { get; set; }
        public int MaternityVisit5 { get; set; }
        public int MaternityVisit6 { get; set; }
        /// <summary>
        /// Single value from position 0, set by SetChildStatistics07 or key 7.
        /// </summary>
        public int OneOrNoVisit { get; set; }
        /// <summary>
        /// Single value from position 0, set by SetChildStatistics08 or key 8.
        /// </summary>
        public int BoelVisit { get; set; }
        public int LessVisistsThanServiceGoal0 { get; set; }
        public int LessVisistsThanServiceGoal1 { get; set; }
        public int LessVisistsThanServiceGoal2 { get; set; }
        public int LessVisistsThanServiceGoal3 { get; set; }
        public int LessVisistsThanServiceGoal4 { get; set; }
        public int LessVisistsThanServiceGoal5 { get; set; }
        public int LessVisistsThanServiceGoal6 { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics29 or key 29: PreSchool is l[0], the
        /// numbered properties 1 to 10 are l[1] to l[10], and NoClassLevel is l[11]. The same
        /// layout holds for every SchoolKids block below.
        /// </summary>
        public int SchoolKidsConsultationsPreSchool { get; set; }
        public int SchoolKidsConsultations1 { get; set; }
        public int SchoolKidsConsultations2 { get; set; }
        public int SchoolKidsConsultations3 { get; set; }
        public int SchoolKidsConsultations4 { get; set; }
        public int SchoolKidsConsultations5 { get; set; }
        public int SchoolKidsConsultations6 { get; set; }
        public int SchoolKidsConsultations7 { get; set; }
        public int SchoolKidsConsultations8 { get; set; }
        public int SchoolKidsConsultations9 { get; set; }
        public int SchoolKidsConsultations10 { get; set; }
        public int SchoolKidsConsultationsNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics09 or key 9, with the PreSchool, 1 to 10
        /// and NoClassLevel layout described above.
        /// </summary>
        public int SchoolKidsConversationExaminationPreSchool { get; set; }
        public int SchoolKidsConversationExamination1 { get; set; }
        public int SchoolKidsConversationExamination2 { get; set; }
        public int SchoolKidsConversationExamination3 { get; set; }
        public int SchoolKidsConversationExamination4 { get; set; }
        public int SchoolKidsConversationExamination5 { get; set; }
        public int SchoolKidsConversationExamination6 { get; set; }
        public int SchoolKidsConversationExamination7 { get; set; }
        public int SchoolKidsConversationExamination8 { get; set; }
        public int SchoolKidsConversationExamination9 { get; set; }
        public int SchoolKidsConversationExamination10 { get; set; }
        public int SchoolKidsConversationExaminationNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics27 or key 27.
        /// </summary>
        public int SchoolKidsConversationExaminationNeedPreSchool { get; set; }
        public int SchoolKidsConversationExaminationNeed1 { get; set; }
        public int SchoolKidsConversationExaminationNeed2 { get; set; }
        public int SchoolKidsConversationExaminationNeed3 { get; set; }
        public int SchoolKidsConversationExaminationNeed4 { get; set; }
        public int SchoolKidsConversationExaminationNeed5 { get; set; }
        public int SchoolKidsConversationExaminationNeed6 { get; set; }
        public int SchoolKidsConversationExaminationNeed7 { get; set; }
        public int SchoolKidsConversationExaminationNeed8 { get; set; }
        public int SchoolKidsConversationExaminationNeed9 { get; set; }
        public int SchoolKidsConversationExaminationNeed10 { get; set; }
        public int SchoolKidsConversationExaminationNeedNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics10 or key 10.
        /// </summary>
        public int SchoolKidsExtendedEffortPreSchool { get; set; }
        public int SchoolKidsExtendedEffort1 { get; set; }
        public int SchoolKidsExtendedEffort2 { get; set; }
        public int SchoolKidsExtendedEffort3 { get; set; }
        public int SchoolKidsExtendedEffort4 { get; set; }
        public int SchoolKidsExtendedEffort5 { get; set; }
        public int SchoolKidsExtendedEffort6 { get; set; }
        public int SchoolKidsExtendedEffort7 { get; set; }
        public int SchoolKidsExtendedEffort8 { get; set; }
        public int SchoolKidsExtendedEffort9 { get; set; }
        public int SchoolKidsExtendedEffort10 { get; set; }
        public int SchoolKidsExtendedEffortNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics11 or key 11.
        /// </summary>
        public int SchoolKidsOwnEffortPreSchool { get; set; }
        public int SchoolKidsOwnEffort1 { get; set; }
        public int SchoolKidsOwnEffort2 { get; set; }
        public int SchoolKidsOwnEffort3 { get; set; }
        public int SchoolKidsOwnEffort4 { get; set; }
        public int SchoolKidsOwnEffort5 { get; set; }
        public int SchoolKidsOwnEffort6 { get; set; }
        public int SchoolKidsOwnEffort7 { get; set; }
        public int SchoolKidsOwnEffort8 { get; set; }
        public int SchoolKidsOwnEffort9 { get; set; }
        public int SchoolKidsOwnEffort10 { get; set; }
        public int SchoolKidsOwnEffortNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics12 or key 12.
        /// </summary>
        public int SchoolKidsReferredPreSchool { get; set; }
        public int SchoolKidsReferred1 { get; set; }
        public int SchoolKidsReferred2 { get; set; }
        public int SchoolKidsReferred3 { get; set; }
        public int SchoolKidsReferred4 { get; set; }
        public int SchoolKidsReferred5 { get; set; }
        public int SchoolKidsReferred6 { get; set; }
        public int SchoolKidsReferred7 { get; set; }
        public int SchoolKidsReferred8 { get; set; }
        public int SchoolKidsReferred9 { get; set; }
        public int SchoolKidsReferred10 { get; set; }
        public int SchoolKidsReferredNoClassLevel { get; set; }
        /// <summary>
        /// Twelve-slot block filled by SetChildStatistics13 or key 13.
        /// </summary>
        public int SchoolKidsGroupPreSchool { get; set; }
        public int SchoolKidsGroup1 { get; set; }
        public int SchoolKidsGroup2 { get; set; }
        public int SchoolKidsGroup3 { get; set; }
        public int SchoolKidsGroup4 { get; set; }
        public int SchoolKidsGroup5 { get; set; }
        public int SchoolKidsGroup6 { get; set; }
        public int SchoolKidsGroup7 { get; set; }
        public int SchoolKidsGroup8 { get; set; }
        public int SchoolKidsGroup9 { get; set; }
        public int SchoolKidsGroup10 { get; set; }
        public int SchoolKidsGroupNoClassLevel { get; set; }
        /// <summary>
        /// These fifteen properties form a five-by-three grid, but the grid is filled by column,
        /// not by row. SetChildStatistics14 sets every Started value, 15 sets every Participants
        /// value, and 16 sets every Meetings value. Within each call, positions 0 to 4 go to
        /// AwaitingParents, MotherGroups, FatherGroups, ParentGroups and SpecialGroups in that
        /// order, so FatherGroupsMeetings, for example, is l[2] of the key-16 list.
        /// </summary>
        public int GroupActivitiesAwaitingParentsStarted { get; set; }
        public int GroupActivitiesAwaitingParentsParticipants { get; set; }
        public int GroupActivitiesAwaitingParentsMeetings { get; set; }
        public int GroupActivitiesMotherGroupsStarted { get; set; }
        public int GroupActivitiesMotherGroupsParticipants { get; set; }
        public int GroupActivitiesMotherGroupsMeetings { get; set; }
        public int GroupActivitiesFatherGroupsStarted { get; set; }
        public int GroupActivitiesFatherGroupsParticipants { get; set; }
        public int GroupActivitiesFatherGroupsMeetings { get; set; }
        public int GroupActivitiesParentGroupsStarted { get; set; }
        public int GroupActivitiesParentGroupsParticipants { get; set; }
        public int GroupActivitiesParentGroupsMeetings { get; set; }
        public int GroupActivitiesSpecialGroupsStarted { get; set; }
        public int GroupActivitiesSpecialGroupsParticipants { get; set; }
        public int GroupActivitiesSpecialGroupsMeetings { get; set; }
        /// <summary>
        /// The six OtherMeetings values are declared in pairs but arrive by measure.
        /// SetChildStatistics17 fills the three Meetings values and 18 fills the three Participants
        /// values, each from positions 0 to 2 in the order AwaitingParents, OpenHouse,
        /// OtherInitiative.
        /// </summary>
        public int OtherMeetingsAwaitingParentsMeetings { get; set; }
        public int OtherMeetingsAwaitingParentsParticipants { get; set; }
        public int OtherMeetingsOpenHouseMeetings { get; set; }
        public int OtherMeetingsOpenHouseParticipants { get; set; }
        public int OtherMeetingsOtherInitiativeMeetings { get; set; }
        public int OtherMeetingsOtherInitiativeParticipants { get; set; }
        /// <summary>
        /// The three visit counts come together from SetChildStatistics19 or key 19, with positions
        /// 0, 1 and 2 going to Daycare, Institution and School.
        /// </summary>
        public int AssistVisitDaycare { get; set; }
        public int AssistVisitInstitution { get; set; }
        public int AssistVisitSchool { get; set; }
        /// <summary>
        /// Each site block of four (Daycare here, then Institution and School) is filled by its own
        /// call: 20, 21 and 22 respectively. Within that call, positions 0 to 3 go to
        /// ConsultantHealth, ConsultantHygene, ConsultantAdvice and Activity.
        /// </summary>
        public int AssistConsultantHealthDaycare { get; set; }
        public int AssistConsultantHygeneDaycare { get; set; }
        public int AssistConsultantAdviceDaycare { get; set; }
        public int AssistActivityDaycare { get; set; }
        public int AssistConsultantHealthInstitution { get; set; }
        public int AssistConsultantHygeneInstitution { get; set; }
        public int AssistConsultantAdviceInstitution { get; set; }
        public int AssistActivityInstitution { get; set; }
        public int AssistConsultantHealthSchool { get; set; }
        public int AssistConsultantHygeneSchool { get; set; }
        public int AssistConsultantAdviceSchool { get; set; }
        public int AssistActivitySchool { get; set; }
        /// <summary>
        /// Sp23Data0 to 3 come from positions 0 to 3 of the list passed to SetChildStatistics23 or
        /// key 23; the number in the name matches that key.
        /// </summary>
        public int Sp23Data0 { get; set; }
        public int Sp23Data1 { get; set; }
        public int Sp23Data2 { get; set; }
        public int Sp23Data3 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 3 by SetChildStatistics24 or key 24.
        /// </summary>
        public int Sp24Data0 { get; set; }
        public int Sp24Data1 { get; set; }
        public int Sp24Data2 { get; set; }
        public int Sp24Data3 { get; set; }
        /// <summary>
        /// Filled from positions 0 to 3 by SetChildStatistics25 or key 25.
        /// </summary>
        public int Sp25Data0 { get; set; }
        public int Sp25Data1 { get; set; }
        public int Sp25Data2 { get; set; }
        public int Sp25Data3 { get; set; }

        /// <summary>
        /// Every assignment in this class goes through here, so the parsing rules below apply to
        /// every value.
        /// </summary>
        private int GetValue(string s)
        {
            // int.Parse uses the current culture and the default integer style, which allows
            // surrounding white space and a leading sign. For example, " 7 " gives 7 and "-2"
            // gives -2, but "1.0" or "" throws FormatException, null throws ArgumentNullException,
            // and "3000000000" throws OverflowException. None of these is caught, so the exception
            // stops the calling setter partway through.
            return int.Parse(s);
        }

        /// <summary>
        /// Like every SetChildStatisticsNN method, this needs res to have at least two elements, or
        /// indexing throws IndexOutOfRangeException. It also needs the Data list at res[1] to hold
        /// as many items as the method reads, or List indexing throws ArgumentOutOfRangeException.
        /// res[0] and any items beyond those read are ignored.
        /// </summary>
        public void SetChildStatistics01(ChildStatisticResultObject[] res)
        {
            // Only the element at index 1 is read; the same holds in every setter here.
            List<string> l= res[1].Data;
            // One item is enough for this call, since only position 0 is read.
            AmountsOfVisit = GetValue(l[0]);
        }

        /// <summary>
        /// Needs at least seven items in the list. Values are assigned one by one, so if l[4] fails
        /// to parse, Homevisit0 to Homevisit3 already hold new values while Homevisit4 to
        /// Homevisit6 keep their old ones.
        /// </summary>
        public void SetChildStatistics02(ChildStatisticResultObject[] res)
        {
            // l is a reference to the Data list, not a copy; nothing here changes it.
            List<string> l = res[1].Data;
            // Positions map straight to suffixes: with Data ["5","0","2","1","0","0","3"],
            // Homevisit0 becomes 5 and Homevisit6 becomes 3.
            Homevisit0 = GetValue(l[0]);
            Homevisit1 = GetValue(l[1]);
            Homevisit2 = GetValue(l[2]);
            Homevisit3 = GetValue(l[3]);
            Homevisit4 = GetValue(l[4]);
            Homevisit5 = GetValue(l[5]);
            Homevisit6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into AdditionalEffort0 to 6; the numbering matches key
        /// 3 in SetChildStatisticsOld.
        /// </summary>
        public void SetChildStatistics03(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            AdditionalEffort0 = GetValue(l[0]);
            AdditionalEffort1 = GetValue(l[1]);
            AdditionalEffort2 = GetValue(l[2]);
            AdditionalEffort3 = GetValue(l[3]);
            AdditionalEffort4 = GetValue(l[4]);
            AdditionalEffort5 = GetValue(l[5]);
            AdditionalEffort6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into HealthcarePersonOwnEffort0 to 6; matches key 4.
        /// </summary>
        public void SetChildStatistics04(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            HealthcarePersonOwnEffort0 = GetValue(l[0]);
            HealthcarePersonOwnEffort1 = GetValue(l[1]);
            HealthcarePersonOwnEffort2 = GetValue(l[2]);
            HealthcarePersonOwnEffort3 = GetValue(l[3]);
            HealthcarePersonOwnEffort4 = GetValue(l[4]);
            HealthcarePersonOwnEffort5 = GetValue(l[5]);
            HealthcarePersonOwnEffort6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into ReferredToOther0 to 6; matches key 5.
        /// </summary>
        public void SetChildStatistics05(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            ReferredToOther0 = GetValue(l[0]);
            ReferredToOther1 = GetValue(l[1]);
            ReferredToOther2 = GetValue(l[2]);
            ReferredToOther3 = GetValue(l[3]);
            ReferredToOther4 = GetValue(l[4]);
            ReferredToOther5 = GetValue(l[5]);
            ReferredToOther6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into CrossGroup0 to 6; matches key 6.
        /// </summary>
        public void SetChildStatistics06(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            CrossGroup0 = GetValue(l[0]);
            CrossGroup1 = GetValue(l[1]);
            CrossGroup2 = GetValue(l[2]);
            CrossGroup3 = GetValue(l[3]);
            CrossGroup4 = GetValue(l[4]);
            CrossGroup5 = GetValue(l[5]);
            CrossGroup6 = GetValue(l[6]);
        }

        /// <summary>
        /// Reads a single value from position 0; matches key 7.
        /// </summary>
        public void SetChildStatistics07(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            OneOrNoVisit = GetValue(l[0]);
        }

        /// <summary>
        /// Reads a single value from position 0; matches key 8.
        /// </summary>
        public void SetChildStatistics08(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            BoelVisit = GetValue(l[0]);
        }

        /// <summary>
        /// Needs twelve items. Position 0 goes to PreSchool, positions 1 to 10 to the numbered
        /// properties, and position 11 to NoClassLevel; for example, an 11-item list sets the first
        /// eleven values and then throws at l[11]. It is declared here among the low numbers, but
        /// it matches key 29 in SetChildStatisticsOld.
        /// </summary>
        public void SetChildStatistics29(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsConsultationsPreSchool = GetValue(l[0]);
            SchoolKidsConsultations1 = GetValue(l[1]);
            SchoolKidsConsultations2 = GetValue(l[2]);
            SchoolKidsConsultations3 = GetValue(l[3]);
            SchoolKidsConsultations4 = GetValue(l[4]);
            SchoolKidsConsultations5 = GetValue(l[5]);
            SchoolKidsConsultations6 = GetValue(l[6]);
            SchoolKidsConsultations7 = GetValue(l[7]);
            SchoolKidsConsultations8 = GetValue(l[8]);
            SchoolKidsConsultations9 = GetValue(l[9]);
            SchoolKidsConsultations10 = GetValue(l[10]);
            SchoolKidsConsultationsNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same PreSchool, 1 to 10, NoClassLevel layout; matches key 9.
        /// </summary>
        public void SetChildStatistics09(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsConversationExaminationPreSchool = GetValue(l[0]);
            SchoolKidsConversationExamination1 = GetValue(l[1]);
            SchoolKidsConversationExamination2 = GetValue(l[2]);
            SchoolKidsConversationExamination3 = GetValue(l[3]);
            SchoolKidsConversationExamination4 = GetValue(l[4]);
            SchoolKidsConversationExamination5 = GetValue(l[5]);
            SchoolKidsConversationExamination6 = GetValue(l[6]);
            SchoolKidsConversationExamination7 = GetValue(l[7]);
            SchoolKidsConversationExamination8 = GetValue(l[8]);
            SchoolKidsConversationExamination9 = GetValue(l[9]);
            SchoolKidsConversationExamination10 = GetValue(l[10]);
            SchoolKidsConversationExaminationNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same layout; matches key 27.
        /// </summary>
        public void SetChildStatistics27(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsConversationExaminationNeedPreSchool = GetValue(l[0]);
            SchoolKidsConversationExaminationNeed1 = GetValue(l[1]);
            SchoolKidsConversationExaminationNeed2 = GetValue(l[2]);
            SchoolKidsConversationExaminationNeed3 = GetValue(l[3]);
            SchoolKidsConversationExaminationNeed4 = GetValue(l[4]);
            SchoolKidsConversationExaminationNeed5 = GetValue(l[5]);
            SchoolKidsConversationExaminationNeed6 = GetValue(l[6]);
            SchoolKidsConversationExaminationNeed7 = GetValue(l[7]);
            SchoolKidsConversationExaminationNeed8 = GetValue(l[8]);
            SchoolKidsConversationExaminationNeed9 = GetValue(l[9]);
            SchoolKidsConversationExaminationNeed10 = GetValue(l[10]);
            SchoolKidsConversationExaminationNeedNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same layout; matches key 10.
        /// </summary>
        public void SetChildStatistics10(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsExtendedEffortPreSchool = GetValue(l[0]);
            SchoolKidsExtendedEffort1 = GetValue(l[1]);
            SchoolKidsExtendedEffort2 = GetValue(l[2]);
            SchoolKidsExtendedEffort3 = GetValue(l[3]);
            SchoolKidsExtendedEffort4 = GetValue(l[4]);
            SchoolKidsExtendedEffort5 = GetValue(l[5]);
            SchoolKidsExtendedEffort6 = GetValue(l[6]);
            SchoolKidsExtendedEffort7 = GetValue(l[7]);
            SchoolKidsExtendedEffort8 = GetValue(l[8]);
            SchoolKidsExtendedEffort9 = GetValue(l[9]);
            SchoolKidsExtendedEffort10 = GetValue(l[10]);
            SchoolKidsExtendedEffortNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same layout; matches key 11.
        /// </summary>
        public void SetChildStatistics11(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsOwnEffortPreSchool = GetValue(l[0]);
            SchoolKidsOwnEffort1 = GetValue(l[1]);
            SchoolKidsOwnEffort2 = GetValue(l[2]);
            SchoolKidsOwnEffort3 = GetValue(l[3]);
            SchoolKidsOwnEffort4 = GetValue(l[4]);
            SchoolKidsOwnEffort5 = GetValue(l[5]);
            SchoolKidsOwnEffort6 = GetValue(l[6]);
            SchoolKidsOwnEffort7 = GetValue(l[7]);
            SchoolKidsOwnEffort8 = GetValue(l[8]);
            SchoolKidsOwnEffort9 = GetValue(l[9]);
            SchoolKidsOwnEffort10 = GetValue(l[10]);
            SchoolKidsOwnEffortNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same layout; matches key 12.
        /// </summary>
        public void SetChildStatistics12(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsReferredPreSchool = GetValue(l[0]);
            SchoolKidsReferred1 = GetValue(l[1]);
            SchoolKidsReferred2 = GetValue(l[2]);
            SchoolKidsReferred3 = GetValue(l[3]);
            SchoolKidsReferred4 = GetValue(l[4]);
            SchoolKidsReferred5 = GetValue(l[5]);
            SchoolKidsReferred6 = GetValue(l[6]);
            SchoolKidsReferred7 = GetValue(l[7]);
            SchoolKidsReferred8 = GetValue(l[8]);
            SchoolKidsReferred9 = GetValue(l[9]);
            SchoolKidsReferred10 = GetValue(l[10]);
            SchoolKidsReferredNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Twelve-item list with the same layout; matches key 13.
        /// </summary>
        public void SetChildStatistics13(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            SchoolKidsGroupPreSchool = GetValue(l[0]);
            SchoolKidsGroup1 = GetValue(l[1]);
            SchoolKidsGroup2 = GetValue(l[2]);
            SchoolKidsGroup3 = GetValue(l[3]);
            SchoolKidsGroup4 = GetValue(l[4]);
            SchoolKidsGroup5 = GetValue(l[5]);
            SchoolKidsGroup6 = GetValue(l[6]);
            SchoolKidsGroup7 = GetValue(l[7]);
            SchoolKidsGroup8 = GetValue(l[8]);
            SchoolKidsGroup9 = GetValue(l[9]);
            SchoolKidsGroup10 = GetValue(l[10]);
            SchoolKidsGroupNoClassLevel = GetValue(l[11]);
        }

        /// <summary>
        /// Needs five items and sets the Started value of each of the five group kinds. The
        /// Participants and Meetings values for the same kinds come from calls 15 and 16, so a
        /// complete group table needs all three calls.
        /// </summary>
        public void SetChildStatistics14(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            // The position order here (AwaitingParents, Mother, Father, Parent, Special) is the
            // same in calls 15 and 16; changing it in one method alone would mix values between
            // group kinds.
            GroupActivitiesAwaitingParentsStarted = GetValue(l[0]);
            GroupActivitiesMotherGroupsStarted = GetValue(l[1]);
            GroupActivitiesFatherGroupsStarted = GetValue(l[2]);
            GroupActivitiesParentGroupsStarted = GetValue(l[3]);
            GroupActivitiesSpecialGroupsStarted = GetValue(l[4]);
        }

        /// <summary>
        /// Five-item list giving the Participants value for each group kind, in the same order as
        /// call 14; matches key 15.
        /// </summary>
        public void SetChildStatistics15(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            GroupActivitiesAwaitingParentsParticipants = GetValue(l[0]);
            GroupActivitiesMotherGroupsParticipants = GetValue(l[1]);
            GroupActivitiesFatherGroupsParticipants = GetValue(l[2]);
            GroupActivitiesParentGroupsParticipants = GetValue(l[3]);
            GroupActivitiesSpecialGroupsParticipants = GetValue(l[4]);
        }

        /// <summary>
        /// Five-item list giving the Meetings value for each group kind, in the same order as call
        /// 14; matches key 16.
        /// </summary>
        public void SetChildStatistics16(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            GroupActivitiesAwaitingParentsMeetings = GetValue(l[0]);
            GroupActivitiesMotherGroupsMeetings = GetValue(l[1]);
            GroupActivitiesFatherGroupsMeetings = GetValue(l[2]);
            GroupActivitiesParentGroupsMeetings = GetValue(l[3]);
            GroupActivitiesSpecialGroupsMeetings = GetValue(l[4]);
        }

        /// <summary>
        /// Three-item list giving the Meetings values for AwaitingParents, OpenHouse and
        /// OtherInitiative; the matching Participants values come from call 18.
        /// </summary>
        public void SetChildStatistics17(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            OtherMeetingsAwaitingParentsMeetings = GetValue(l[0]);
            OtherMeetingsOpenHouseMeetings = GetValue(l[1]);
            OtherMeetingsOtherInitiativeMeetings = GetValue(l[2]);
        }

        /// <summary>
        /// Three-item list giving the Participants values in the same order as call 17; matches key
        /// 18.
        /// </summary>
        public void SetChildStatistics18(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            OtherMeetingsAwaitingParentsParticipants = GetValue(l[0]);
            OtherMeetingsOpenHouseParticipants = GetValue(l[1]);
            OtherMeetingsOtherInitiativeParticipants = GetValue(l[2]);
        }

        /// <summary>
        /// Three-item list with one visit count per site: Daycare, Institution, School; matches key
        /// 19.
        /// </summary>
        public void SetChildStatistics19(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            AssistVisitDaycare = GetValue(l[0]);
            AssistVisitInstitution = GetValue(l[1]);
            AssistVisitSchool = GetValue(l[2]);
        }

        /// <summary>
        /// Four-item list for the Daycare site, in the order health, hygene, advice, activity;
        /// matches key 20.
        /// </summary>
        public void SetChildStatistics20(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            AssistConsultantHealthDaycare = GetValue(l[0]);
            AssistConsultantHygeneDaycare = GetValue(l[1]);
            AssistConsultantAdviceDaycare = GetValue(l[2]);
            AssistActivityDaycare = GetValue(l[3]);
        }

        /// <summary>
        /// Four-item list for the Institution site, in the same order as call 20; matches key 21.
        /// </summary>
        public void SetChildStatistics21(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            AssistConsultantHealthInstitution = GetValue(l[0]);
            AssistConsultantHygeneInstitution = GetValue(l[1]);
            AssistConsultantAdviceInstitution = GetValue(l[2]);
            AssistActivityInstitution = GetValue(l[3]);
        }

        /// <summary>
        /// Four-item list for the School site, in the same order as call 20; matches key 22.
        /// </summary>
        public void SetChildStatistics22(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            AssistConsultantHealthSchool = GetValue(l[0]);
            AssistConsultantHygeneSchool = GetValue(l[1]);
            AssistConsultantAdviceSchool = GetValue(l[2]);
            AssistActivitySchool = GetValue(l[3]);
        }

        /// <summary>
        /// Four-item list, positions 0 to 3 into Sp23Data0 to 3; matches key 23.
        /// </summary>
        public void SetChildStatistics23(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            Sp23Data0 = GetValue(l[0]);
            Sp23Data1 = GetValue(l[1]);
            Sp23Data2 = GetValue(l[2]);
            Sp23Data3 = GetValue(l[3]);
        }

        /// <summary>
        /// Four-item list, positions 0 to 3 into Sp24Data0 to 3; matches key 24.
        /// </summary>
        public void SetChildStatistics24(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            Sp24Data0 = GetValue(l[0]);
            Sp24Data1 = GetValue(l[1]);
            Sp24Data2 = GetValue(l[2]);
            Sp24Data3 = GetValue(l[3]);
        }

        /// <summary>
        /// Four-item list, positions 0 to 3 into Sp25Data0 to 3; matches key 25.
        /// </summary>
        public void SetChildStatistics25(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            Sp25Data0 = GetValue(l[0]);
            Sp25Data1 = GetValue(l[1]);
            Sp25Data2 = GetValue(l[2]);
            Sp25Data3 = GetValue(l[3]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into HomevisitNeed0 to 6; matches key 26. It leaves
        /// the Homevisit block from call 02 untouched.
        /// </summary>
        public void SetChildStatistics26(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            HomevisitNeed0 = GetValue(l[0]);
            HomevisitNeed1 = GetValue(l[1]);
            HomevisitNeed2 = GetValue(l[2]);
            HomevisitNeed3 = GetValue(l[3]);
            HomevisitNeed4 = GetValue(l[4]);
            HomevisitNeed5 = GetValue(l[5]);
            HomevisitNeed6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into Consultations0 to 6; matches key 28.
        /// </summary>
        public void SetChildStatistics28(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            Consultations0 = GetValue(l[0]);
            Consultations1 = GetValue(l[1]);
            Consultations2 = GetValue(l[2]);
            Consultations3 = GetValue(l[3]);
            Consultations4 = GetValue(l[4]);
            Consultations5 = GetValue(l[5]);
            Consultations6 = GetValue(l[6]);
        }

        /// <summary>
        /// Seven-item list, positions 0 to 6 into MaternityVisit0 to 6; matches key 30.
        /// </summary>
        public void SetChildStatistics30(ChildStatisticResultObject[] res)
        {
            List<string> l = res[1].Data;
            MaternityVisit0 = GetValue(l[0]);
            MaternityVisit1 = GetValue(l[1]);
            MaternityVisit2 = GetValue(l[2]);
            MaternityVisit3 = GetValue(l[3]);
            MaternityVisit4 = GetValue(l[4]);
            MaternityVisit5 = GetValue(l[5]);
            MaternityVisit6 = GetValue(l[6]);
        }

        /// <summary>
        /// Does, in one pass, what the thirty SetChildStatisticsNN methods do, using res[k] as the
        /// array for call k. Every key from 1 to 30 must be present, or the indexer throws
        /// KeyNotFoundException. Each array must have an element at index 1 whose Data list is long
        /// enough for that key. Extra keys are ignored.
        /// </summary>
        public void SetChildStatisticsOld(Dictionary<int, ChildStatisticResultObject[]> res)
        {
            // res[1][1] is key 1 of the dictionary and then element 1 of that array, matching
            // res[1] in SetChildStatistics01.
            List<string> l = res[1][1].Data;
            AmountsOfVisit = GetValue(l[0]);
            // l is reassigned to each key's list in turn, so every block below reads only from its
            // own key.
            l = res[2][1].Data;
            Homevisit0 = GetValue(l[0]);
            Homevisit1 = GetValue(l[1]);
            Homevisit2 = GetValue(l[2]);
            Homevisit3 = GetValue(l[3]);
            Homevisit4 = GetValue(l[4]);
            Homevisit5 = GetValue(l[5]);
            Homevisit6 = GetValue(l[6]);
            l = res[3][1].Data;
            AdditionalEffort0 = GetValue(l[0]);
            AdditionalEffort1 = GetValue(l[1]);
            AdditionalEffort2 = GetValue(l[2]);
            AdditionalEffort3 = GetValue(l[3]);
            AdditionalEffort4 = GetValue(l[4]);
            AdditionalEffort5 = GetValue(l[5]);
            AdditionalEffort6 = GetValue(l[6]);
            l = res[4][1].Data;
            HealthcarePersonOwnEffort0 = GetValue(l[0]);
            HealthcarePersonOwnEffort1 = GetValue(l[1]);
            HealthcarePersonOwnEffort2 = GetValue(l[2]);
            HealthcarePersonOwnEffort3 = GetValue(l[3]);
            HealthcarePersonOwnEffort4 = GetValue(l[4]);
            HealthcarePersonOwnEffort5 = GetValue(l[5]);
            HealthcarePersonOwnEffort6 = GetValue(l[6]);
            l = res[5][1].Data;
            ReferredToOther0 = GetValue(l[0]);
            ReferredToOther1 = GetValue(l[1]);
            ReferredToOther2 = GetValue(l[2]);
            ReferredToOther3 = GetValue(l[3]);
            ReferredToOther4 = GetValue(l[4]);
            ReferredToOther5 = GetValue(l[5]);
            ReferredToOther6 = GetValue(l[6]);
            l = res[6][1].Data;
            CrossGroup0 = GetValue(l[0]);
            CrossGroup1 = GetValue(l[1]);
            CrossGroup2 = GetValue(l[2]);
            CrossGroup3 = GetValue(l[3]);
            CrossGroup4 = GetValue(l[4]);
            CrossGroup5 = GetValue(l[5]);
            CrossGroup6 = GetValue(l[6]);
            l = res[7][1].Data;
            OneOrNoVisit = GetValue(l[0]);
            l = res[8][1].Data;
            BoelVisit = GetValue(l[0]);
            // Keys are not read in numeric order: 29 comes straight after 8, and 27 comes after 9.
            // The first exception stops the pass, so a missing key 29 leaves keys 9 to 28 unread
            // while keys 1 to 8 are already applied.
            l = res[29][1].Data;
            SchoolKidsConsultationsPreSchool = GetValue(l[0]);
            SchoolKidsConsultations1 = GetValue(l[1]);
            SchoolKidsConsultations2 = GetValue(l[2]);
            SchoolKidsConsultations3 = GetValue(l[3]);
            SchoolKidsConsultations4 = GetValue(l[4]);
            SchoolKidsConsultations5 = GetValue(l[5]);
            SchoolKidsConsultations6 = GetValue(l[6]);
            SchoolKidsConsultations7 = GetValue(l[7]);
            SchoolKidsConsultations8 = GetValue(l[8]);
            SchoolKidsConsultations9 = GetValue(l[9]);
            SchoolKidsConsultations10 = GetValue(l[10]);
            SchoolKidsConsultationsNoClassLevel = GetValue(l[11]);
            // Key 9 fills the same properties as SetChildStatistics09, with the twelve-item
            // layout.
            l = res[9][1].Data;
            SchoolKidsConversationExaminationPreSchool = GetValue(l[0]);
            SchoolKidsConversationExamination1 = GetValue(l[1]);
            SchoolKidsConversationExamination2 = GetValue(l[2]);
            SchoolKidsConversationExamination3 = GetValue(l[3]);
            SchoolKidsConversationExamination4 = GetValue(l[4]);
            SchoolKidsConversationExamination5 = GetValue(l[5]);
            SchoolKidsConversationExamination6 = GetValue(l[6]);
            SchoolKidsConversationExamination7 = GetValue(l[7]);
            SchoolKidsConversationExamination8 = GetValue(l[8]);
            SchoolKidsConversationExamination9 = GetValue(l[9]);
            SchoolKidsConversationExamination10 = GetValue(l[10]);
            SchoolKidsConversationExaminationNoClassLevel = GetValue(l[11]);
            // Key 27 is read here, between keys 9 and 10.
            l = res[27][1].Data;
            SchoolKidsConversationExaminationNeedPreSchool = GetValue(l[0]);
            SchoolKidsConversationExaminationNeed1 = GetValue(l[1]);
            SchoolKidsConversationExaminationNeed2 = GetValue(l[2]);
            SchoolKidsConversationExaminationNeed3 = GetValue(l[3]);
            SchoolKidsConversationExaminationNeed4 = GetValue(l[4]);
            SchoolKidsConversationExaminationNeed5 = GetValue(l[5]);
            SchoolKidsConversationExaminationNeed6 = GetValue(l[6]);
            SchoolKidsConversationExaminationNeed7 = GetValue(l[7]);
            SchoolKidsConversationExaminationNeed8 = GetValue(l[8]);
            SchoolKidsConversationExaminationNeed9 = GetValue(l[9]);
            SchoolKidsConversationExaminationNeed10 = GetValue(l[10]);
            SchoolKidsConversationExaminationNeedNoClassLevel = GetValue(l[11]);
            // Keys 10 to 26 follow in ascending order from here.
            l = res[10][1].Data;
            SchoolKidsExtendedEffortPreSchool = GetValue(l[0]);
            SchoolKidsExtendedEffort1 = GetValue(l[1]);
            SchoolKidsExtendedEffort2 = GetValue(l[2]);
            SchoolKidsExtendedEffort3 = GetValue(l[3]);
            SchoolKidsExtendedEffort4 = GetValue(l[4]);
            SchoolKidsExtendedEffort5 = GetValue(l[5]);
            SchoolKidsExtendedEffort6 = GetValue(l[6]);
            SchoolKidsExtendedEffort7 = GetValue(l[7]);
            SchoolKidsExtendedEffort8 = GetValue(l[8]);
            SchoolKidsExtendedEffort9 = GetValue(l[9]);
            SchoolKidsExtendedEffort10 = GetValue(l[10]);
            SchoolKidsExtendedEffortNoClassLevel = GetValue(l[11]);
            l = res[11][1].Data;
            SchoolKidsOwnEffortPreSchool = GetValue(l[0]);
            SchoolKidsOwnEffort1 = GetValue(l[1]);
            SchoolKidsOwnEffort2 = GetValue(l[2]);
            SchoolKidsOwnEffort3 = GetValue(l[3]);
            SchoolKidsOwnEffort4 = GetValue(l[4]);
            SchoolKidsOwnEffort5 = GetValue(l[5]);
            SchoolKidsOwnEffort6 = GetValue(l[6]);
            SchoolKidsOwnEffort7 = GetValue(l[7]);
            SchoolKidsOwnEffort8 = GetValue(l[8]);
            SchoolKidsOwnEffort9 = GetValue(l[9]);
            SchoolKidsOwnEffort10 = GetValue(l[10]);
            SchoolKidsOwnEffortNoClassLevel = GetValue(l[11]);
            l = res[12][1].Data;
            SchoolKidsReferredPreSchool = GetValue(l[0]);
            SchoolKidsReferred1 = GetValue(l[1]);
            SchoolKidsReferred2 = GetValue(l[2]);
            SchoolKidsReferred3 = GetValue(l[3]);
            SchoolKidsReferred4 = GetValue(l[4]);
            SchoolKidsReferred5 = GetValue(l[5]);
            SchoolKidsReferred6 = GetValue(l[6]);
            SchoolKidsReferred7 = GetValue(l[7]);
            SchoolKidsReferred8 = GetValue(l[8]);
            SchoolKidsReferred9 = GetValue(l[9]);
            SchoolKidsReferred10 = GetValue(l[10]);
            SchoolKidsReferredNoClassLevel = GetValue(l[11]);
            l = res[13][1].Data;
            SchoolKidsGroupPreSchool = GetValue(l[0]);
            SchoolKidsGroup1 = GetValue(l[1]);
            SchoolKidsGroup2 = GetValue(l[2]);
            SchoolKidsGroup3 = GetValue(l[3]);
            SchoolKidsGroup4 = GetValue(l[4]);
            SchoolKidsGroup5 = GetValue(l[5]);
            SchoolKidsGroup6 = GetValue(l[6]);
            SchoolKidsGroup7 = GetValue(l[7]);
            SchoolKidsGroup8 = GetValue(l[8]);
            SchoolKidsGroup9 = GetValue(l[9]);
            SchoolKidsGroup10 = GetValue(l[10]);
            SchoolKidsGroupNoClassLevel = GetValue(l[11]);
            // Keys 14, 15 and 16 each fill one column of the group table, as in calls 14 to 16.
            l = res[14][1].Data;
            GroupActivitiesAwaitingParentsStarted = GetValue(l[0]);
            GroupActivitiesMotherGroupsStarted = GetValue(l[1]);
            GroupActivitiesFatherGroupsStarted = GetValue(l[2]);
            GroupActivitiesParentGroupsStarted = GetValue(l[3]);
            GroupActivitiesSpecialGroupsStarted = GetValue(l[4]);
            l = res[15][1].Data;
            GroupActivitiesAwaitingParentsParticipants = GetValue(l[0]);
            GroupActivitiesMotherGroupsParticipants = GetValue(l[1]);
            GroupActivitiesFatherGroupsParticipants = GetValue(l[2]);
            GroupActivitiesParentGroupsParticipants = GetValue(l[3]);
            GroupActivitiesSpecialGroupsParticipants = GetValue(l[4]);
            l = res[16][1].Data;
            GroupActivitiesAwaitingParentsMeetings = GetValue(l[0]);
            GroupActivitiesMotherGroupsMeetings = GetValue(l[1]);
            GroupActivitiesFatherGroupsMeetings = GetValue(l[2]);
            GroupActivitiesParentGroupsMeetings = GetValue(l[3]);
            GroupActivitiesSpecialGroupsMeetings = GetValue(l[4]);

            // Keys 17 and 18 fill the Meetings and then the Participants values of the other
            // meetings.
            l = res[17][1].Data;
            OtherMeetingsAwaitingParentsMeetings = GetValue(l[0]);
            OtherMeetingsOpenHouseMeetings = GetValue(l[1]);
            OtherMeetingsOtherInitiativeMeetings = GetValue(l[2]);
            l = res[18][1].Data;
            OtherMeetingsAwaitingParentsParticipants = GetValue(l[0]);
            OtherMeetingsOpenHouseParticipants = GetValue(l[1]);
            OtherMeetingsOtherInitiativeParticipants = GetValue(l[2]);
            l = res[19][1].Data;
            AssistVisitDaycare = GetValue(l[0]);
            AssistVisitInstitution = GetValue(l[1]);
            AssistVisitSchool = GetValue(l[2]);
            l = res[20][1].Data;
            AssistConsultantHealthDaycare = GetValue(l[0]);
            AssistConsultantHygeneDaycare = GetValue(l[1]);
            AssistConsultantAdviceDaycare = GetValue(l[2]);
            AssistActivityDaycare = GetValue(l[3]);
            l = res[21][1].Data;
            AssistConsultantHealthInstitution = GetValue(l[0]);
            AssistConsultantHygeneInstitution = GetValue(l[1]);
            AssistConsultantAdviceInstitution = GetValue(l[2]);
            AssistActivityInstitution = GetValue(l[3]);
            l = res[22][1].Data;
            AssistConsultantHealthSchool = GetValue(l[0]);
            AssistConsultantHygeneSchool = GetValue(l[1]);
            AssistConsultantAdviceSchool = GetValue(l[2]);
            AssistActivitySchool = GetValue(l[3]);
            // Keys 23 to 25 each fill four Sp values.
            l = res[23][1].Data;
            Sp23Data0 = GetValue(l[0]);
            Sp23Data1 = GetValue(l[1]);
            Sp23Data2 = GetValue(l[2]);
            Sp23Data3 = GetValue(l[3]);
            l = res[24][1].Data;
            Sp24Data0 = GetValue(l[0]);
            Sp24Data1 = GetValue(l[1]);
            Sp24Data2 = GetValue(l[2]);
            Sp24Data3 = GetValue(l[3]);
            l = res[25][1].Data;
            Sp25Data0 = GetValue(l[0]);
            Sp25Data1 = GetValue(l[1]);
            Sp25Data2 = GetValue(l[2]);
            Sp25Data3 = GetValue(l[3]);
            // Key 26 fills HomevisitNeed, then key 28 fills Consultations; key 27 was already read
            // above.
            l = res[26][1].Data;
            HomevisitNeed0 = GetValue(l[0]);
            HomevisitNeed1 = GetValue(l[1]);
            HomevisitNeed2 = GetValue(l[2]);
            HomevisitNeed3 = GetValue(l[3]);
            HomevisitNeed4 = GetValue(l[4]);
            HomevisitNeed5 = GetValue(l[5]);
            HomevisitNeed6 = GetValue(l[6]);
            l = res[28][1].Data;
            Consultations0 = GetValue(l[0]);
            Consultations1 = GetValue(l[1]);
            Consultations2 = GetValue(l[2]);
            Consultations3 = GetValue(l[3]);
            Consultations4 = GetValue(l[4]);
            Consultations5 = GetValue(l[5]);
            Consultations6 = GetValue(l[6]);
            // Key 30 is the last one read, so a failure here leaves every other block already
            // updated.
            l = res[30][1].Data;
            MaternityVisit0 = GetValue(l[0]);
            MaternityVisit1 = GetValue(l[1]);
            MaternityVisit2 = GetValue(l[2]);
            MaternityVisit3 = GetValue(l[3]);
            MaternityVisit4 = GetValue(l[4]);
            MaternityVisit5 = GetValue(l[5]);
            MaternityVisit6 = GetValue(l[6]);
        }
    }
}
