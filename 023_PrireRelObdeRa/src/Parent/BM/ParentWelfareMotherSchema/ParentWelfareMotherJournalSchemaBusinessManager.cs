/*
 * Manages the mother's parent-welfare journal schema for each child, covering five visit types: BA
 * and A1 to D1. A child's course is found by a course note made of the prefix plus the child id.
 * The headers in that course are loaded as data objects and either placed in a five-slot array by
 * visit type or filtered to one requested type. EnsureObject falls back to a new typed object with
 * a prepared course. After the base save handling, a save whose visit type resolves adds one
 * home-visit continuation item, and which note sections that item contains depends on the visit
 * type.
 */
using System.Collections.Generic;

using TimeCareJournal = PrireRel.Journal;
using TimeCareObdeRaChild = PrireRel.ObdeRa.Child;
using System.Reflection;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;


namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema
{
    /// <summary>
    /// Follows the same course lookup and save flow as the father manager. It adds the BA visit
    /// type, and its note can include a physical-health section.
    /// </summary>
    public class ParentWelfareMotherJournalSchemaBusinessManager : GenericOneItemManagerWithEntityNotePrefix
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private static string DIAGNOSE_CODE = "DZ010W";
        private static string INTERVENTION_CODE = "AUX30071";

        /// <summary>
        /// Passed to the base constructor and used as the course-note prefix; a course for child 7
        /// carries the note PARENTWELFAREMOTHER7.
        /// </summary>
        public const string COURSE_TITLE_NOTE_CHILD_ID = "PARENTWELFAREMOTHER";

        public ParentWelfareMotherJournalSchemaBusinessManager(int entityId,
            TimeCareJournal.JournalInterventionResultManager JRM, TimeCareJournal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM, COURSE_TITLE_NOTE_CHILD_ID)
        { }

        /// <summary>
        /// Untyped data object with no visit type preset; the overload below returns a typed
        /// subclass instead.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new ParentWelfareMotherJournalSchemaDataObject();
        }

        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }
        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }

        /// <summary>
        /// Maps each of the five visit types to its typed data object subclass. Any other enum
        /// value throws ApplicationException.
        /// </summary>
        public JournalSchemaDataObject newDataObject(ParentWelfareMotherSchemaVisitationTypes visitation)
        {
            JournalSchemaDataObject o;
            switch (visitation)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    o = new ParentWelfareMotherJournalSchemaDataObjectBA();
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    o = new ParentWelfareMotherJournalSchemaDataObjectA1();
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    o = new ParentWelfareMotherJournalSchemaDataObjectB1();
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    o = new ParentWelfareMotherJournalSchemaDataObjectC1();
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    o = new ParentWelfareMotherJournalSchemaDataObjectD1();
                    break;
                default:
                    throw new System.ApplicationException("Unable to create data object. Unknown ParentWelfareMotherSchemaVisitationTypes code.");
            }
            return o;
        }

        /// <summary>
        /// Returns a five-slot array: BA at 0, A1 at 1, B1 at 2, C1 at 3 and D1 at 4. A slot
        /// without a matching header stays null, and the whole array stays null-filled when no
        /// course matches the child.
        /// </summary>
        public ParentWelfareMotherJournalSchemaDataObject[] GetParentWelfareMotherSchema(TimeCareObdeRaChild.DL.ChildObject childObject)
        {
            ParentWelfareMotherJournalSchemaBusinessManager parentWelfareMotherSchemaBM = this;

            ParentWelfareMotherJournalSchemaDataObject[] parentWelfareObjects = new ParentWelfareMotherJournalSchemaDataObject[5];
            JournalSchemaDataHeaderObject[] parentWelfareHeaders = new JournalSchemaDataHeaderObject[5];

            // find all active courses on this schema.
            PrireRel.Journal.JournalSchemaCourseObject JSCO_MotherWelfare = null;
            // Uses the first active course whose note, with the prefix removed, equals the child
            // id as a string; any later match is ignored.
            TimeCareJournal.JournalSchemaCourseObject[] childCourses = parentWelfareMotherSchemaBM.getActiveCourses();
            if (childCourses.Length > 0)
            {
                foreach (TimeCareJournal.JournalSchemaCourseObject tempObject in childCourses)
                {
                    if (tempObject.getJournalEntryObject().Note.StartsWith(COURSE_TITLE_NOTE_CHILD_ID) && tempObject.getJournalEntryObject().Note.Replace(COURSE_TITLE_NOTE_CHILD_ID, "").Equals(System.Convert.ToString(childObject.ChildId)))
                    {
                        JSCO_MotherWelfare = tempObject;
                        break;
                    }
                }
            }

            if (JSCO_MotherWelfare != null)
            {
                // search for schemas in specific course.
                JournalSchemaDataHeaderObject[] journalSchemaDataHeaderObjects = parentWelfareMotherSchemaBM.getHeaders(JSCO_MotherWelfare);
                if (journalSchemaDataHeaderObjects.Length > 0)
                {
                    if (journalSchemaDataHeaderObjects.Length > 0)
                    {
                        foreach (TimeCareJournal.JournalSchemaDataHeaderObject objHeader in journalSchemaDataHeaderObjects)
                        {
                            // Each header is loaded, cast to the mother data object and given its
                            // header before it is slotted, so IsEditingAllowed can see the header
                            // later.
                            ParentWelfareMotherJournalSchemaDataObject objSchema = (ParentWelfareMotherJournalSchemaDataObject)parentWelfareMotherSchemaBM.getDataObject(objHeader);
                            objSchema.Header = objHeader;

                            // put header and schema object in correct array
                            switch (objSchema.ControlVisitType.Value)
                            {
                                case "TMSAWB001E":
                                    parentWelfareObjects[0] = objSchema;
                                    parentWelfareHeaders[0] = objHeader;
                                    break;

                                case "TMSAWB001A":
                                    parentWelfareObjects[1] = objSchema;
                                    parentWelfareHeaders[1] = objHeader;
                                    break;

                                case "TMSAWB001B":
                                    parentWelfareObjects[2] = objSchema;
                                    parentWelfareHeaders[2] = objHeader;
                                    break;

                                case "TMSAWB001C":
                                    parentWelfareObjects[3] = objSchema;
                                    parentWelfareHeaders[3] = objHeader;
                                    break;

                                case "TMSAWB001D":
                                    parentWelfareObjects[4] = objSchema;
                                    parentWelfareHeaders[4] = objHeader;
                                    break;

                                default:
                                    break;
                            }

                        }
                    }
                }

            }
            return parentWelfareObjects;
        }


        /// <summary>
        /// Without a resolvable visit type it logs a warning and adds nothing. Otherwise it builds
        /// one healthcare home-visit item for this entity, with text from GenerateContinuationNote,
        /// and passes it to ContinuationBusinessManager.add.
        /// </summary>
        public void AddJournalContinuationItems(ParentWelfareMotherJournalSchemaDataObject obj)
        {
            if (obj.ParentWelfareMotherSchemaVisitationType.HasValue)
            {

                ContinuationBusinessManager m = new ContinuationBusinessManager(_entityId);

                ContinuationItem item = new ContinuationItem();
                item.ContinuationCategory = enumContinuationCategory.Healthcare;
                item.ContinuationType = enumContinuationType.HomeVisit;
                item.Text = GenerateContinuationNote(obj, obj.ParentWelfareMotherSchemaVisitationType.Value);
                m.add(item);

            }
            else
            {
                // log warning
                log.Warn("Unable to add journalContinuation items. ParentWelfareMotherSchemaVisitationType are not resolved.");
            }
        }


        /// <summary>
        /// Base save handling completes first. The cast expects the saved object to be a mother
        /// data object.
        /// </summary>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // base
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            AddJournalContinuationItems((ParentWelfareMotherJournalSchemaDataObject)journalSchemaDataObject);
        }

        /// <summary>
        /// The title is the fixed prefix plus either the literal BA or the schema text for A1 to
        /// D1, together with the visit date. The sections that follow depend on the visit type: BA
        /// gets only physical health, A1 gets both physical and mental, and B1 to D1 get only
        /// mental condition.
        /// </summary>
        internal string GenerateContinuationNote(ParentWelfareMotherJournalSchemaDataObject o, ParentWelfareMotherSchemaVisitationTypes parentWelfareSchemaVisitationTypes)
        {
            ContinuationNoteBuilder builder = new ContinuationNoteBuilder();

            string Schematext = "Forældretrivsel ";
            switch (parentWelfareSchemaVisitationTypes)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    Schematext += "BA";
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    Schematext += SchemaUIHelper.SchemaTextA1;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    Schematext += SchemaUIHelper.SchemaTextB1;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    Schematext += SchemaUIHelper.SchemaTextC1;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    Schematext += SchemaUIHelper.SchemaTextD1;
                    break;
            }
            builder.AddTitle(Schematext, o.VisitationDate, o, COURSE_TITLE_NOTE_CHILD_ID);

            // Each true physical-health flag adds its label in the order below, so Sectio and Pain
            // both true give Sectio, Smerter. The no-comments flag and the comment text are passed
            // to AddSection separately.
            if (parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.BA || parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.A1)
            {
                // ****** MOTHERS PHYSICAL HEALTH ******
                List<string> listYesnoDetails8 = new List<string>();
                if (o.MothersHealthBleeding)
                {
                    listYesnoDetails8.Add("Blødning");
                }
                if (o.MothersHealthPelvis)
                {
                    listYesnoDetails8.Add("Bækkengener");
                }
                if (o.MothersHealthCrackedNipples)
                {
                    listYesnoDetails8.Add("Revnede brystvorter");
                }
                if (o.MothersHealthBreastTenderness)
                {
                    listYesnoDetails8.Add("Brystspændinger");
                }
                if (o.MothersHealthEarlierBreastfeedingProblems)
                {
                    listYesnoDetails8.Add("Tidligere ammeproblemer");
                }
                if (o.MothersHealthBreastSurgery)
                {
                    listYesnoDetails8.Add("Brystopereret");
                }
                if (o.MothersHealthPrecipitates)
                {
                    listYesnoDetails8.Add("Udskillelser");
                }
                if (o.MothersHealthSectio)
                {
                    listYesnoDetails8.Add("Sectio");
                }
                if (o.MothersHealthRupture)
                {
                    listYesnoDetails8.Add("Ruptur");
                }
                if (o.MothersHealthPain)
                {
                    listYesnoDetails8.Add("Smerter");
                }
                if (o.MothersHealthOther)
                {
                    listYesnoDetails8.Add("Andet");
                }
                if (o.MothersHealthReferred)
                {
                    listYesnoDetails8.Add("Henvist");
                }
                builder.AddSection("Mors fysiske tilstand", listYesnoDetails8, o.MothersHealthNoComments, o.MothersHealthComments, null);
            }

            // Mental-condition labels follow the same pattern. For BA this section is left out of
            // the note entirely.
            if (parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.A1 || parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.B1 || parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.C1 || parentWelfareSchemaVisitationTypes == ParentWelfareMotherSchemaVisitationTypes.D1)
            {
                // ****** MOTHERS MENTAL CONDITION ******
                List<string> listYesnoDetails9 = new List<string>();
                if (o.MotherMentalConditionSad)
                {
                    listYesnoDetails9.Add("Ked af det/trist");
                }
                if (o.MotherMentalConditionAnxiety)
                {
                    listYesnoDetails9.Add("Angst");
                }
                if (o.MotherMentalConditionSleep)
                {
                    listYesnoDetails9.Add("Søvnproblemer");
                }
                if (o.MotherMentalConditionTroublefree)
                {
                    listYesnoDetails9.Add("\"Problemløs\"");
                }
                if (o.MotherMentalConditionOther)
                {
                    listYesnoDetails9.Add("Andet");
                }
                if (o.MotherMentalConditionReferred)
                {
                    listYesnoDetails9.Add("Henvist");
                }
                builder.AddSection("Mors psykiske tilstand", listYesnoDetails9, o.MotherMentalConditionNoComments, o.MotherMentalConditionComments, null);
            }

            return builder.ToString();
        }

        /// <summary>
        /// Loads every header of the child's course and returns the last one whose visit code
        /// equals the requested type's code. It returns null when there is no course, no header, or
        /// no match.
        /// </summary>
        internal ParentWelfareMotherJournalSchemaDataObject FindObject(int childId, ParentWelfareMotherSchemaVisitationTypes visitType)
        {
            TimeCareJournal.JournalSchemaCourseObject course = FindCourse(childId);
            ParentWelfareMotherJournalSchemaDataObject parentWelfareSchemaObjectMother = null;
            if (course != null)
            {
                TimeCareJournal.JournalSchemaDataHeaderObject[] journalSchemaDataHeaderObjects = getHeaders(course);
                if (journalSchemaDataHeaderObjects.Length > 0)
                {
                    if (journalSchemaDataHeaderObjects.Length > 0)
                    {
                        foreach (TimeCareJournal.JournalSchemaDataHeaderObject objHeader in journalSchemaDataHeaderObjects)
                        {
                            ParentWelfareMotherJournalSchemaDataObject objSchema = (ParentWelfareMotherJournalSchemaDataObject)getDataObject(objHeader);
                            objSchema.Header = objHeader;

                            if (objSchema.ControlVisitType.Value == GetVisitTypeSKS(visitType))
                            {
                                parentWelfareSchemaObjectMother = objSchema;
                            }

                        }
                    }
                }
            }

            return parentWelfareSchemaObjectMother;
        }

        /// <summary>
        /// These codes must match the ones used by the slotting switch in
        /// GetParentWelfareMotherSchema; BA maps to the E-suffixed code. An enum value outside the
        /// five yields null.
        /// </summary>
        private string GetVisitTypeSKS(ParentWelfareMotherSchemaVisitationTypes visitType)
        {
            switch (visitType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    return "TMSAWB001E";
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    return "TMSAWB001A";
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    return "TMSAWB001B";
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    return "TMSAWB001C";
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    return "TMSAWB001D";
                default:
                    return null;
            }
        }

        /// <summary>
        /// If the course already exists. Returns the data object with values. 
        /// If the course does not exists. Create the course and return an empty data object. 
        /// </summary>
        /// <param name="childId"></param>
        /// <param name="visitationType"></param>
        /// <returns></returns>
        public ParentWelfareMotherJournalSchemaDataObject EnsureObject(int childId, ParentWelfareMotherSchemaVisitationTypes visitationType)
        {
            // An existing object is returned as loaded, with its header attached; otherwise a new
            // typed object is built.
            ParentWelfareMotherJournalSchemaDataObject obj = FindObject(childId, visitationType);

            // Extract data object
            if (obj == null)
            {
                // An unknown type throws here, before PrepareCourse runs. The new object carries
                // no header until one is attached.
                obj = (ParentWelfareMotherJournalSchemaDataObject)newDataObject(visitationType);
                obj.Course = PrepareCourse(childId);
            }

            return obj;
        }
    }
}
