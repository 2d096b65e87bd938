/*
 * Turns a received MedCom birth-notification message into parent and child records.
 * CreateJournalsFromBirthNotificationMessage marks the message as handled, deserializes its XML
 * body into an Emessage and passes it to InternalCreateJournalsFromBirthNotificationMessage. That
 * method, for each BirthNotification, finds or creates the mother's parent record, writes
 * pregnancy and birth notes to her continuation, and creates each new child with a note, a
 * birth-information chart and a growth chart. The parents and children it collects in two
 * caller-owned lists are then opened one by one through the UI's function-launch requests. The
 * private Get...AsString helpers render diagnoses, dates and formatted text into the Danish note
 * text. Message boxes shown during creation can skip data or stop the run partway, and whatever
 * was saved before that stays in place.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml.Serialization;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General.MedCom;
using PrireRel.MedCom.DL.Entities;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.MedCom.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.Framework;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.MedCom.BM
{
    /// <summary>
    /// Stateless helpers; every member is static and works only through DataManagerFactory, the
    /// passed-in objects and, during creation, modal message boxes.
    /// </summary>
    public static class MedComHelper
    {
        /// <summary>
        /// Checks whether a message of type XDIS91 gives the option to send a reply.
        /// </summary>
        /// <param name="msg"></param>
        /// <returns></returns>
        public static bool MessageSupportReply(MedComMessageObject msg)
        {
            // Replying is allowed only for type XDIS91, and only while the message is in one of
            // the two received states; any other type or status returns false.
            return msg.Type == "XDIS91" && (msg.Status == MedComMessageObject.StatusValues.Modtaget ||
                                            msg.Status == MedComMessageObject.StatusValues.ModtagetOpretet);
        }

        /// <summary>
        /// Looks up the first MedCom address whose eANIdentifier equals the given EAN. It returns
        /// defaultString when nothing matches or when both names on that address are empty.
        /// </summary>
        public static string ResolveNameFromEAN(string ean, string defaultString)
        {
            string orgName = defaultString;
            DataList list =
                DataManagerFactory.MedComAddressDataManager.GetDataList(new SingleFieldFilter("eANIdentifier", ean));
            // Only the first match is used, even if several addresses share the EAN.
            if (list.Count > 0)
            {
                PrireRel.ObdeRa.MedCom.DL.MedComAddressObject mcdo = (PrireRel.ObdeRa.MedCom.DL.MedComAddressObject) list.First;
                // Null and empty names are treated alike. With department "Dept A" and
                // organisation "Org B" the result is "Dept A, Org B". With only one of the two
                // present, that one is returned alone.
                if (string.IsNullOrEmpty(mcdo.DepartmentName) && string.IsNullOrEmpty(mcdo.OrganizationName))
                {
                    orgName = defaultString;
                }
                else if (string.IsNullOrEmpty(mcdo.OrganizationName))
                {
                    orgName = mcdo.DepartmentName;
                }
                else if (string.IsNullOrEmpty(mcdo.DepartmentName))
                {
                    orgName = mcdo.OrganizationName;
                }
                else
                {
                    orgName = mcdo.DepartmentName + ", " + mcdo.OrganizationName;
                }
            }

            return orgName;

        }

        /// <summary>
        /// Replaces each full Environment.NewLine sequence with a "&lt;Break /&gt;" tag. Any other
        /// line-break characters that do not form that sequence are left as they are.
        /// </summary>
        public static string ConvertToRtf(string s)
        {
            return s.Replace(Environment.NewLine, "<Break />");
        }

        public static void AddCreatedFromBirthNotificationHistoryEntry(ChildObject childObject)
        {
        }

        /// <summary>
        /// Entry point from the UI. It needs the message body stored under message.MessageId, and
        /// it uses the uip both for viewports and for launching functions.
        /// </summary>
        public static void CreateJournalsFromBirthNotificationMessage(BaseUIP uip, MedComMessageObject message)
        {
            // The status is changed and saved before the body is read. It therefore stays
            // ModtagetOpretet even if deserialization throws or every notification is later
            // skipped. A message that already has any other status keeps it.
            if (message.Status == MedComMessageObject.StatusValues.Modtaget)
            {
                message.Status = MedComMessageObject.StatusValues.ModtagetOpretet;
                DataManagerFactory.MedComMessageDataManager.Update(message);
            }

            string messageXml = DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(message.MessageId);
            XmlSerializer serializer = new XmlSerializer(typeof(Emessage));
            // The body must have an Emessage root. XML that does not match makes Deserialize throw
            // before the null check below is reached.
            Emessage mail = serializer.Deserialize(new StringReader(messageXml)) as Emessage;

            if (mail == null)
            {
                throw new ApplicationException("Message was not a BirthNotification.Emessage");
            }

            // Both lists are filled by the internal method. Even if a dialog there ends the run
            // early, the items added so far are still launched below.
            List<ChildObject> generatedChildren = new List<ChildObject>();
            List<ParentObject> generatedParents = new List<ParentObject>();

            //The below method might popup errormessages in case of errors.
            InternalCreateJournalsFromBirthNotificationMessage(mail, generatedChildren, generatedParents);

            // Parents are opened first, under function F2100, each in a new viewport keyed by its
            // CPR. Children follow under F1100, in the order they were created.
            foreach (ParentObject parent in generatedParents)
            {
                LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("F2100");
                e.FuncArgs["parentObject"] = parent;
                e.ViewPort = uip.ViewPortProvider.getNewViewPort(parent.Cpr, false);

                uip.OnFunctionLaunchRequest(uip, e);
            }

            foreach (ChildObject child in generatedChildren)
            {
                LaunchFunctionEventAgrs e = new LaunchFunctionEventAgrs("F1100");
                e.FuncArgs["childObject"] = child;
                e.ViewPort = uip.ViewPortProvider.getNewViewPort(child.Cpr, false);

                uip.OnFunctionLaunchRequest(uip, e);
            }
        }

        /// <summary>
        /// Processes every BirthNotification in order. Each one either reuses the parent with the
        /// patient's CPR or creates that parent, and then creates any child whose CPR is not yet
        /// registered. Records are saved as they are made, so an exception or an early return part
        /// of the way through keeps everything saved up to that point.
        /// </summary>
        public static void InternalCreateJournalsFromBirthNotificationMessage(Emessage mail, List<ChildObject> generatedChildren, List<ParentObject> generatedParents)
        {
            foreach (BirthNotificationType bnt in mail.BirthNotification)
            {
                PatientType patientType = bnt.Patient;

                string cpr = "";
                // Both a valid and a non-valid CPR identifier are taken as-is from Patient.Item.
                // Any other element kind leaves cpr empty, and the lookup runs with that value.
                switch (patientType.ItemElementName)
                {
                    case ItemChoiceType.CprIdentifier:
                        {
                            cpr = patientType.Item;
                            break;
                        }
                    case ItemChoiceType.NonValidCprIdentifier:
                        {
                            cpr = patientType.Item;
                            break;
                        }
                }

                DataList lst = DataManagerFactory.parentDataManager.GetDataList(new SingleFieldFilter("cpr", cpr));

                // Init to get rid of warning, that we might have missed some initialization
                ParentObject parent = null; 

                // No parent with this CPR, so one is built from the patient block and saved. The
                // object returned by Create is the one used afterwards, so it carries the stored
                // Id.
                if (lst.Count < 1)
                {
                    ParentObject newParent = new ParentObject();
                    newParent.Cpr = cpr;
                    newParent.FirstName = patientType.PersonGivenName;
                    newParent.LastName = patientType.PersonSurnameName;
                    newParent.Address = patientType.StreetName;
                    int postal;
                    // Zip is set only when the post code parses as an int. A code such as "8000"
                    // gives 8000; a code with letters leaves Zip at its default.
                    if (int.TryParse(patientType.PostCodeIdentifier, out postal))
                    {
                        newParent.Zip = postal;
                    }

                    // Each phone number is copied only when present, and a missing
                    // TelephoneSubscriber block leaves all three unset.
                    if (patientType.TelephoneSubscriber != null)
                    {
                        if (patientType.TelephoneSubscriber.MobileSubscriberIdentifier != null) {
                            newParent.MobilePhone = patientType.TelephoneSubscriber.MobileSubscriberIdentifier;
                        }
                        if (patientType.TelephoneSubscriber.PrivateSubscriberIdentifier != null) {
                            newParent.Phone =  patientType.TelephoneSubscriber.PrivateSubscriberIdentifier;
                        }
                        if (patientType.TelephoneSubscriber.WorkSubscriberIdentifier != null) {
                            newParent.WorkPhone = patientType.TelephoneSubscriber.WorkSubscriberIdentifier;
                        }
                    }

                    parent = (ParentObject)DataManagerFactory.parentDataManager.Create(newParent);
                }
                else
                {
                    parent = (ParentObject)lst.First;
                    
                    bool allChildrenExists = true;

                    // For an existing parent the notification is processed only if at least one
                    // listed child CPR is unknown. An empty ChildRelation list leaves
                    // allChildrenExists true, so that notification is skipped too.
                    foreach (ChildRelationType crt in bnt.ChildRelation)
                    {
                        DataList lstChild = DataManagerFactory.childDataManager.GetDataList(new SingleFieldFilter("cpr", crt.PersonIdentifier));
                        if (lstChild.Count < 1)
                            allChildrenExists = false;
                    }

                    if (allChildrenExists)
                    {
                        MessageBox.Show("Auto-oprettelsen kan ikke gennemføres, da alle børn i denne fødselsanmeldelse allerede findes i systemet.", "Advarsel", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        // Only this BirthNotification is skipped; later ones in the same message
                        // are still processed, and records made for earlier notifications stay
                        // in place.
                        continue;
                    }
                }
                // The parent is queued for launch before any child is handled. It is therefore
                // opened even if none of its children is created afterwards.
                generatedParents.Add(parent);

                // JobTitle is set only on the in-memory object. It reaches storage through the
                // parent Update call made after each child is created.
                if (bnt.Patient.OccupancyText != null)
                {
                    parent.JobTitle = bnt.Patient.OccupancyText;
                }

                string newLine = Environment.NewLine;

                // Both notes written below go to this parent's continuation. Each note is
                // timestamped with the time of import, not with a date taken from the message.
                ContinuationBusinessManager continuationBusiness = new ContinuationBusinessManager(parent.Id);
                ContinuationItem continuationMother = new ContinuationItem();
                continuationMother.ContinuationCategory = enumContinuationCategory.Healthcare;
                continuationMother.ContinuationType = enumContinuationType.Note;
                continuationMother.Date = DateTime.Now;

                // Create note about the pregnancy
                StringBuilder sb = new StringBuilder();
                string schemaNoteText = "";
                
                // The pregnancy note is built in the StringBuilder up to the discharge line. It is
                // then continued as a plain string.
                sb.Append("Notat vedr. graviditeten");
                sb.Append(Environment.NewLine);
                
                // Should always be set., but anyway.
                if (bnt.Pregnancy.DateOfLastMenstruation != null)
                {
                    sb.Append("Sidste menstruation: ");
                    sb.Append(bnt.Pregnancy.DateOfLastMenstruation.Date.ToString("dd. MMMM yyyy"));
                    sb.Append(Environment.NewLine);
                }

                sb.Append("Fastsat termin: ");
                sb.Append(bnt.Pregnancy.DateofDelivery.Date.ToString("dd. MMMM yyyy"));
                sb.Append(Environment.NewLine);

                sb.Append("Udskrivelse: ");
                // Follows the XmlSerializer pattern where a ...Specified flag tells whether an
                // optional value element was present. When the flag is false the text "ikke
                // oplyst" is written instead of the enum value.
                sb.Append(!patientType.EpisodeOfCareStatusCodeSpecified ? "ikke oplyst" : patientType.EpisodeOfCareStatusCode.ToString());
                sb.Append(Environment.NewLine);

                schemaNoteText = sb.ToString();

                // The principal diagnosis gets a heading preceded by a blank line, then an
                // optional date line, then a "code: text" line. The time is appended as " kl.
                // <time>" only when it is non-empty.
                if (bnt.Pregnancy.PregnancyPrincipalDiagnoses != null)
                {
                    schemaNoteText = schemaNoteText + newLine + "Diagnose:" + newLine;
                    FullQualifiedDiagnoseOrTreatmentType diag = bnt.Pregnancy.PregnancyPrincipalDiagnoses;
                    if (diag.DiagnoseDateTime != null)
                    {
                        schemaNoteText = schemaNoteText + diag.DiagnoseDateTime.Date.ToString("dd. MMMM yyyy");
                        if (!string.IsNullOrEmpty(diag.DiagnoseDateTime.Time))
                        {
                            schemaNoteText = schemaNoteText + " kl. " + diag.DiagnoseDateTime.Time;
                        }

                        schemaNoteText += newLine;
                    }
                    schemaNoteText = schemaNoteText + diag.DiagnoseCode + ": " + diag.DiagnoseText + newLine;
                }

                // Additional diagnoses follow directly, one "code: text" line each, with no
                // heading of their own.
                if (bnt.Pregnancy.PregnancyAdditionalDiagnoses != null)
                {
                    foreach (QualifiedDiagnoseOrTreatmentType diag in bnt.Pregnancy.PregnancyAdditionalDiagnoses)
                    {
                        schemaNoteText = schemaNoteText + diag.DiagnoseCode + ": " + diag.DiagnoseText + newLine;
                    }
                }

                // The heading is written only when the array has at least one entry. An empty
                // array therefore adds nothing here.
                if (bnt.Pregnancy.PregnancyInvestigationAndTreatments != null && bnt.Pregnancy.PregnancyInvestigationAndTreatments.Length > 0)
                {
                    schemaNoteText = schemaNoteText + newLine + "Undersøgelser og behandlinger:" + newLine;
                }

                if (bnt.Pregnancy.PregnancyInvestigationAndTreatments != null)
                {
                    foreach (PregnancyInvestigationType pit in bnt.Pregnancy.PregnancyInvestigationAndTreatments)
                    {
                        // The date of each investigation is written once, after its first
                        // diagnosis line, and is then cleared. With two diagnoses the output is
                        // "C1: T1", the date line, then "C2: T2". An investigation without
                        // diagnoses never shows its date.
                        string investigationInfo = "";
                        if (pit.ClinicalInfoDate != null)
                        {
                            investigationInfo = pit.ClinicalInfoDate.Date.ToString("dd. MMMM yyyy") +
                                                (!string.IsNullOrEmpty(pit.ClinicalInfoDate.Time)
                                                    ? ", kl. " + pit.ClinicalInfoDate.Time
                                                    : "") + newLine;
                        }

                        if (pit.InvestigationAndTreatmentDiagnoses != null)
                        {
                            foreach (QualifiedDiagnoseOrTreatmentType diag in pit.InvestigationAndTreatmentDiagnoses)
                            {
                                schemaNoteText = schemaNoteText + diag.DiagnoseCode + ": " + diag.DiagnoseText + newLine;
                                schemaNoteText += investigationInfo;
                                investigationInfo = "";
                            }
                        }

                        if (pit.InvestigationAndTreatmentText != null)
                        {
                            // Free-text items are joined with newlines rather than commas, and the
                            // block starts on a new line.
                            schemaNoteText = schemaNoteText + newLine + GetFormattedTextItemsAsString(pit.InvestigationAndTreatmentText, System.Environment.NewLine);
                        }

                        // Each investigation ends with a newline, which leaves a blank line
                        // between consecutive investigations.
                        schemaNoteText += newLine;
                    }
                }

                continuationMother.Text = schemaNoteText;

                continuationBusiness.add(continuationMother);
                
                // The second note for the parent covers the birth itself. It is saved after the
                // pregnancy note and is timestamped in the same way.
                ContinuationItem continuationInfo = new ContinuationItem();
                continuationInfo.ContinuationCategory = enumContinuationCategory.Healthcare;
                continuationInfo.ContinuationType = enumContinuationType.Note;
                continuationInfo.Date = DateTime.Now;

                BirthType birth = bnt.Birth;

                string birthText = "";

                birthText += "Notat vedr. fødslen" + newLine;
                // Written as weeks and days, for example "39 uger, 2 dage" for Weeks 39 and Days
                // 2.
                birthText += "Gestationsalder: " + birth.PregnancyDuration.Weeks + " uger, " + birth.PregnancyDuration.Days + " dage" + newLine;
                // These use the one-argument overload, so several text entries are joined with ",
                // ". A missing element gives an empty value after the label.
                birthText += "Fostervand: " + GetFormattedTextItemsAsString(birth.AmnioticFluidDescription) + newLine;
                birthText += "Blødning: " + GetFormattedTextItemsAsString(birth.BleedingVolume) + newLine;
                if (birth.BirthPrincipalDiagnoses != null)
                {
                    birthText = birthText + newLine + "Diagnose:" + newLine;
                    FullQualifiedDiagnoseOrTreatmentType diag = birth.BirthPrincipalDiagnoses;
                    if (diag.DiagnoseDateTime != null)
                    {
                        // GetDateTimeString adds its own trailing newline and returns an empty
                        // string for a null date. No extra line break is needed here, unlike the
                        // inline version in the pregnancy note.
                        birthText = birthText + GetDateTimeString(diag.DiagnoseDateTime);
                    }
                    birthText = birthText + diag.DiagnoseCode + ": " + diag.DiagnoseText + newLine;
                }
                if (birth.BirthAdditionalDiagnoses != null)
                {
                    birthText = birthText + "Yderligere diagnoser:" + newLine;
                    birthText = birthText + GetDiagnosesAsString(birth.BirthAdditionalDiagnoses);
                }

                // Unlike the pregnancy section, investigations at birth are rendered only as a
                // list of diagnosis lines.
                if (bnt.Birth.BirthInvestigationAndTreatmentDiagnoses != null && bnt.Birth.BirthInvestigationAndTreatmentDiagnoses.Length > 0)
                {
                    birthText = birthText + newLine + "Undersøgelser og behandlinger:" + newLine;
                    birthText = birthText + GetDiagnosesAsString(birth.BirthInvestigationAndTreatmentDiagnoses);
                }

                birthText += newLine;
                if (birth.BirthAdditionalInfo != null) {
                    birthText = birthText + "Yderligere information:" + newLine;
                    birthText += GetFormattedTextItemsAsString(birth.BirthAdditionalInfo) + newLine;
                }

                if (bnt.Patient.InterpretationNeeds != null)
                {
                    // Interpretation needs are printed only when exactly two items are present,
                    // and then only the second item is written.
                    if (bnt.Patient.InterpretationNeeds.Items != null && bnt.Patient.InterpretationNeeds.Items.Length == 2)
                    {
                        birthText = birthText + "Tolkebehov: " + bnt.Patient.InterpretationNeeds.Items[1] + newLine;
                    }
                }

                if (bnt.Patient.MaritalStatusSpecified)
                {
                    birthText = birthText + "Civilstand: " + bnt.Patient.MaritalStatus + newLine;
                }

                // Both midwife blocks have the same layout: a name line and then, when present,
                // indented organisation lines. The coded identifier line appears only when
                // IdentifierCodeSpecified is true.
                if (bnt.OwnMaternityMother != null)
                {
                    MaternityMotherType div = bnt.OwnMaternityMother;
                    birthText = birthText + "Egen jordemoder: " + div.PersonName + newLine;
                    if (div.OrganisationName != null)
                    {
                        birthText = birthText + "   Organisation: " + div.OrganisationName + newLine;
                    }
                    if (div.IdentifierCodeSpecified)
                    {
                        birthText = birthText + "   Organisation(" + div.IdentifierCode + "): " + div.Identifier + newLine;
                    }
                }

                if (bnt.BirthMaternityMother != null)
                {
                    MaternityMotherType bm = bnt.BirthMaternityMother;
                    birthText = birthText + "Fødselsjordemoder: " + bm.PersonName + newLine;
                    if (bm.OrganisationName != null)
                    {
                        birthText = birthText + "   Organisation: " + bm.OrganisationName + newLine;
                    }
                    if (bm.IdentifierCodeSpecified)
                    {
                        birthText = birthText + "   Organisation(" + bm.IdentifierCode + "): " + bm.Identifier + newLine;
                    }
                }

                continuationInfo.Text = birthText;

                continuationBusiness.add(continuationInfo);

                // ChildInfo is read by position, in step with ChildRelation. The n-th relation is
                // paired with the n-th info entry, so ChildInfo needs at least as many entries as
                // ChildRelation.
                int index = 0;

                foreach (ChildRelationType child in bnt.ChildRelation)
                {
                    ChildInfoType childInfo = bnt.ChildInfo[index++];

                    DataList lst3 = DataManagerFactory.childDataManager.GetDataList(new SingleFieldFilter("cpr", child.PersonIdentifier));
                    // If a child with this CPR already exists, answering Yes skips only that
                    // child. Any other answer returns from the whole method, so remaining children
                    // and later notifications are not processed, while records saved earlier stay.
                    if (lst3.Count > 0)
                    {
                        if (MessageBox.Show("Kan ikke oprette barnet med Cpr " + child.PersonIdentifier + ". Der findes allerede et barn med dette Cpr\n" +
                            "Vil du springe dette barn over og fortsætte med oprettelsen?", "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) != DialogResult.Yes)
                        {
                            return;
                        }
                    }
                    else
                    {
                        // The codes Mand and Andet both give a boy: the first name "Unavngiven
                        // dreng" and Gender 1. Every other value gives "Unavngiven pige" and
                        // Gender 0.
                        bool gender = (child.Gender == ChildRelationTypeGender.Mand || child.Gender == ChildRelationTypeGender.Andet);

                        // The child starts active and unarchived. It takes the parent's surname,
                        // address and zip, so values set on a newly created parent from the
                        // patient block are passed on.
                        ChildObject newChild = new ChildObject()
                                                   {
                                                       Archived = false,
                                                       Passive = false,
                                                       Cpr = child.PersonIdentifier,
                                                       LastName = parent.LastName,
                                                       FirstName = "Unavngiven " + (gender ? "dreng" : "pige"),
                                                       primaryAddress = parent.Address,
                                                       primaryZipCode = parent.Zip,
                                                       Gender = (gender) ? 1 : 0,
                                                       IsPhoneNumberSecret = false,
                                                       HasDigitalPost = false,
                                                       HasNemSMS = false
                                                   };

                        // LocalArea is copied only when the parent has one. Otherwise the child's
                        // localArea keeps its default.
                        if (parent.LocalArea != null)
                        {
                            newChild.localArea = (int) parent.LocalArea;
                        }
                        // Create must run before the steps below, since ChildDetailsObject, the
                        // relation and the journal entries all use the stored ChildId.
                        newChild = (ChildObject) DataManagerFactory.childDataManager.Create(newChild);

                        if (bnt.Practitioner != null)
                        {
                            var childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(newChild.ChildId.ToString());
                            // The practitioner text is appended to any existing PartnerPhysician,
                            // e.g. "Clinic(X:123)", and the details object is then saved.
                            childDetails.PartnerPhysician = childDetails.PartnerPhysician + bnt.Practitioner.OrganisationName + "(" + bnt.Practitioner.IdentifierCode + ":" + bnt.Practitioner.Identifier + ")";                            
                            DataManagerFactory.ChildDetailsDataManager.Update(childDetails);
                        }

                        AddCreatedFromBirthNotificationHistoryEntry(newChild);

                        // The mother relation is added only to parent.Children in memory. It is
                        // saved by the parent Update at the end of this iteration.
                        parent.Children.Add(new ParentChildRelationObject()
                        {
                            ChildId = newChild.ChildId,
                            ParentId = parent.Id,
                            ParentType = ParentType.Mother
                        });

                        generatedChildren.Add(newChild);

                        // The continuation note is written first. It throws when
                        // ChildPrincipalDiagnoses is missing, which leaves the child already saved
                        // and stops the charts and Update calls for that child.
                        CreateChildContinuation(newChild, child, childInfo, bnt);
                        CreateBirthChart(newChild, childInfo, bnt);
                        CreateGrowthCharts(newChild, child, childInfo);

                        DataManagerFactory.childDataManager.Update(newChild);
                        DataManagerFactory.parentDataManager.Update(parent);
                    }
                }
            }
        }

        /// <summary>
        /// Creates an in-progress growth course named "Vækstinformation" for the current user and
        /// stores one measurement dated on the day of birth.
        /// </summary>
        private static void CreateGrowthCharts(ChildObject child, ChildRelationType childElmt, ChildInfoType childInfo)
        {
            GrowthChartBusinessManager growthManager = new GrowthChartBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaGrowthChartDataObject growthObj = new JournalSchemaGrowthChartDataObject();
            growthObj.Course = growthManager.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Vækstinformation");

            growthObj.MeassurementDate = childElmt.TimeOfBirth.Date;
            growthObj.HeadCircumference = childInfo.ChildDimensions.HeadCircumference;
            growthObj.HeightInCm = childInfo.ChildDimensions.Length;            
            // The message gives weight in grams while the chart stores kilograms, so 3450 becomes
            // 3.45. Length and head circumference are copied unchanged.
            growthObj.WeightInKg = childInfo.ChildDimensions.Weight / 1000d;
            
            growthManager.save(growthObj);
        }

        /// <summary>
        /// Creates an in-progress "Fødselsinformation" course and stores the gestation age and a
        /// single Apgar value for the child.
        /// </summary>
        private static void CreateBirthChart(ChildObject child, ChildInfoType childInfo, BirthNotificationType notification)
        {
            var birthInformationManager = new BirthInformationBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            var birthInformationObj = new JournalSchemaBirthInformationDataObject();
            var course = birthInformationManager.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Fødselsinformation");
            birthInformationObj.Course = course;

            var birth = notification.Birth;
            // Gestation is copied only when the duration element is present. Otherwise both fields
            // keep their defaults.
            if (birth.PregnancyDuration != null)
            {
                birthInformationObj.GestationAge = birth.PregnancyDuration.Weeks;
                birthInformationObj.GestationAgeDays = birth.PregnancyDuration.Days;
            }

            if (childInfo.ApgarScore != null)
            {
                // One Apgar score is chosen in the order ten minutes, then one minute, then five
                // minutes. For example, a missing ten-minute score with a one-minute score of 7
                // and a five-minute score of 9 stores 7. When no score is specified, Apgar is left
                // unset.
                if (childInfo.ApgarScore.ScoreAfterTenMinSpecified)
                {
                    birthInformationObj.Apgar = childInfo.ApgarScore.ScoreAfterTenMin;
                }
                else if (childInfo.ApgarScore.ScoreAfterOneMinSpecified)
                {
                    birthInformationObj.Apgar = childInfo.ApgarScore.ScoreAfterOneMin;
                }
                else if (childInfo.ApgarScore.ScoreAfterFiveMinSpecified)
                {
                    birthInformationObj.Apgar = childInfo.ApgarScore.ScoreAfterFiveMin;
                }
            }

            birthInformationManager.save(birthInformationObj);
        }


        /// <summary>
        /// Writes one note to the new child's own continuation, covering birth time, status, sex,
        /// measurements, diagnoses, Apgar scores, any transfer, extra information and the midwife
        /// appointment.
        /// </summary>
        private static void CreateChildContinuation(ChildObject child, ChildRelationType childElmt, ChildInfoType childInfo, BirthNotificationType notification)
        {
            string newLine = Environment.NewLine;

            ContinuationBusinessManager continuationBusiness = new ContinuationBusinessManager(child.ChildId);
            ContinuationItem continuationChild = new ContinuationItem();
            continuationChild.ContinuationCategory = enumContinuationCategory.Healthcare;
            continuationChild.ContinuationType = enumContinuationType.Note;
            continuationChild.Date = DateTime.Now;

            string childText = "";

            childText += "Notat vedr. fødsel" + newLine;
            childText += "Fødselstidspunkt: " + GetDateTimeString(childElmt.TimeOfBirth) + newLine;
            // Both birth-status values are printed separated by ", ". The sex is printed by its
            // enum name.
            childText += "Fødselsstatus: " + childElmt.BirthStatus1 + ", " + childElmt.BirthStatus2 + newLine;
            childText += "Køn: " + childElmt.Gender + newLine;

            childText += "Længde (cm): " + childInfo.ChildDimensions.Length + newLine;

            childText += "Vægt (gram): " + childInfo.ChildDimensions.Weight + newLine;

            childText += "Hovedomfang (cm): " + childInfo.ChildDimensions.HeadCircumference + newLine;

            childText = childText + "Diagnose: " + newLine;
            // Unlike the other optional parts, a missing principal diagnosis is treated as invalid
            // input. An exception is thrown before the note is added.
            if (childInfo.ChildPrincipalDiagnoses == null)
            {
                throw new ApplicationException("The birthnotification xml is missing a non optional element  for one or more of the children. Element : ChildPrincipalDiagnoses.");
            }

            childText = childText + childInfo.ChildPrincipalDiagnoses.DiagnoseCode + ": " + childInfo.ChildPrincipalDiagnoses.DiagnoseText + newLine;
            childText += GetDateTimeString(childInfo.ChildPrincipalDiagnoses.DiagnoseDateTime);

            // Additional diagnoses follow the principal diagnosis without a heading. The
            // "Yderligere diagnoser" heading belongs to ChildOtherDiagnoses. A null array adds
            // only the blank line.
            childText = childText + GetDiagnosesAsString(childInfo.ChildAdditionalDiagnoses) + newLine;
            childText = childText + "Yderligere diagnoser:" + newLine;
            childText = childText + GetDiagnosesAsString(childInfo.ChildOtherDiagnoses) + newLine;
            
            // Each of the three Apgar lines is always written when an ApgarScore block exists,
            // using "Ikke målt" for an unspecified value. When the block is absent, all three
            // lines are left out.
            if (childInfo.ApgarScore != null)
            {
                if (childInfo.ApgarScore.ScoreAfterOneMinSpecified)
                {
                    childText = childText + "Apgar score (1 min): " + childInfo.ApgarScore.ScoreAfterOneMin + newLine;
                }
                else
                {
                    childText = childText + "Apgar score (1 min): Ikke målt" + newLine;
                }

                if (childInfo.ApgarScore.ScoreAfterTenMinSpecified)
                {
                    childText = childText + "Apgar score (10 min): " + childInfo.ApgarScore.ScoreAfterTenMin + newLine;
                }
                else
                {
                    childText = childText + "Apgar score (10 min): Ikke målt" + newLine;
                }

                if (childInfo.ApgarScore.MinutesAtScoreTenSpecified)
                {
                    childText = childText + "Apgar score (antal min ved 10): " + childInfo.ApgarScore.MinutesAtScoreTen + newLine;
                }
                else
                {
                    childText = childText + "Apgar score (antal min ved 10): Ikke målt" + newLine;
                }
            }

            childText = childText + "Evt. flytning:" + newLine;
            // String concatenation turns a null ChildTransferral into an empty line under the
            // heading.
            childText = childText + childInfo.ChildTransferral + newLine;

            if (childInfo.ChildAdditionalInfo != null)
            {
                childText = childText + "Yderligere information: " + newLine;
                childText += GetFormattedTextItemsAsString(childInfo.ChildAdditionalInfo, System.Environment.NewLine);
            }

            if (notification.Birth.MaternityMotherAppointment != null)
            {
                childText = childText + newLine;
                childText = childText + "Aftale med jordemoder: " + notification.Birth.MaternityMotherAppointment + newLine;
            }

            continuationChild.Text = childText;

            continuationBusiness.add(continuationChild);
        }

        /// <summary>
        /// Formats a date as "dd. MMMM yyyy", with the month name taken from the current culture.
        /// It adds " kl. &lt;time&gt;" when a time is given and always ends with a newline. A null
        /// date gives an empty string.
        /// </summary>
        private static string GetDateTimeString(DateTimeType date)
        {
            string text = "";
            if (date != null)
            {
                text = text + date.Date.ToString("dd. MMMM yyyy");
                if (!string.IsNullOrEmpty(date.Time))
                {
                    text = text + " kl. " + date.Time;
                }

                text += Environment.NewLine;
            }

            return text;
        }
        /// <summary>
        /// Joins the text entries with ", ". Note bodies that need one entry per line call the
        /// two-argument overload with a newline instead.
        /// </summary>
        private static string GetFormattedTextItemsAsString(FormattedTextType formattedText)
        {
            return GetFormattedTextItemsAsString(formattedText, ", ");
        }

        /// <summary>
        /// Plain Text entries take precedence. Items are read only when Text is null or empty, and
        /// within Items only SimpleFormattedText entries are used. A null argument gives an empty
        /// string.
        /// </summary>
        private static string GetFormattedTextItemsAsString(FormattedTextType formattedText, string separator)
        {
            StringBuilder resultText = new StringBuilder();
            if (formattedText != null)
            {
                if (formattedText.Text != null && formattedText.Text.Length > 0)
                {
                    foreach (String txt in formattedText.Text)
                    {
                        // The separator is written only after something has been appended. Empty
                        // entries at the start therefore add no leading separator.
                        if (resultText.Length > 0)
                        {
                            resultText.Append(separator);
                        }
                        resultText.Append(txt);
                    }
                }
                else if (formattedText.Items != null)
                {
                    foreach (object o in formattedText.Items)
                    {
                        SimpleFormattedText t = o as SimpleFormattedText;
                        if (t != null)
                        {
                            foreach (String txt in t.Text)
                            {                                
                                if (resultText.Length > 0)
                                {
                                    resultText.Append(separator);
                                }
                                // Item text is trimmed of whitespace, then of newline characters,
                                // then of whitespace again. This removes line breaks and spaces
                                // mixed at either end.
                                resultText.Append(txt.Trim().Trim(System.Environment.NewLine.ToCharArray()).Trim());
                            }
                        }
                    }
                }
            }
            return resultText.ToString();
        }

        /// <summary>
        /// Renders each diagnosis as a "code: text" line ending in a newline. A null array gives an
        /// empty string.
        /// </summary>
        private static string GetDiagnosesAsString(QualifiedDiagnoseOrTreatmentType[] diagnoses)
        {
            string result = "";
            if (diagnoses != null)
            {
                foreach (QualifiedDiagnoseOrTreatmentType diag in diagnoses)
                {
                    result = result + diag.DiagnoseCode + ": " + diag.DiagnoseText + System.Environment.NewLine;
                }
            }
            return result;
        }

        /// <summary>
        /// Reads the stored XML body for messageId and deserializes it as T. A null body returns
        /// null, while XML that does not match T makes Deserialize throw.
        /// </summary>
        public static T GetMedComMessageBody<T>(int messageId)
            where T : class
        {
            XmlSerializer serializer = new XmlSerializer(typeof(T));
            string messageXml = DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(messageId);

            T e = null;

            if (messageXml != null)
            {
                StringReader reader = new StringReader(messageXml);
                e = (T) serializer.Deserialize(reader);
            }
            
            return e;
        }

        /// <summary>
        /// Maps a status to its display text. Both received states show as "Modtaget", Leveret
        /// shows as "Sendt og modtaget", and any unlisted value returns an empty string.
        /// </summary>
        public static string MedComMessageStatusToText(MedComMessageObject.StatusValues status)
        {
            switch (status)
            {
                case MedComMessageObject.StatusValues.Opret:
                    return "Oprettet";
                case MedComMessageObject.StatusValues.Sendt:
                    return "Sendt";
                case MedComMessageObject.StatusValues.Leveret:
                    return "Sendt og modtaget";
                case MedComMessageObject.StatusValues.ModtagetOpretet:
                    return "Modtaget";
                case MedComMessageObject.StatusValues.Modtaget:
                    return "Modtaget";
                case MedComMessageObject.StatusValues.Sendtmedfejl:
                    return "Sendt med Fejl";
                case MedComMessageObject.StatusValues.Opretmedfejl:
                    return "Oprettet med fejl";
                default:
                    return "";
            }
        }
    }
}
