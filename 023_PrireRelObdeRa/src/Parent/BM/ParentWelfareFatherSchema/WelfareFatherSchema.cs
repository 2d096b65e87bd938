/*
 * Models the father's parent-welfare journal schema and manages its visits for each child. The
 * data object ties each schema field to an element code through SKSCode attributes and works out
 * its visit type from ControlVisitType. The A1 to D1 subclasses fix that value when they are
 * constructed. The manager finds a child's course by matching a course note made of the prefix
 * plus the child id, then loads every header in that course as a data object. It either slots
 * those objects by visit type or picks the one for a requested type, and EnsureObject falls back
 * to a new typed object with a prepared course. A save whose visit type resolves adds one
 * home-visit continuation item built from the mental-condition fields.
 */
using System.Collections.Generic;

using TimeCareJournal = PrireRel.Journal;
using TimeCareObdeRaChild = PrireRel.ObdeRa.Child;
using System.Reflection;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;


namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema
{
    /// <summary>
    /// Holds one father-welfare visit. The visit-type key constants are public so that the typed
    /// subclasses and outside callers compare against the same values.
    /// </summary>
    public class ParentWelfareFatherJournalSchemaDataObject : TimeCareJournal.JournalSchemaDataObject
    {
        /// <summary>
        /// These are the visit-type codes stored in ControlVisitType. GetVisitTypeSKS and the
        /// slotting switch in GetParentWelfareFatherSchema repeat the same strings literally, so a
        /// change here needs the same change in both places.
        /// </summary>
        public const string CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_A1 = "TMSAZB001A";
        public const string CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_B1 = "TMSAZB001B";
        public const string CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_C1 = "TMSAZB001C";
        public const string CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_D1 = "TMSAZB001D";

        /// <summary>
        /// These element codes are tied to the properties below through SKSCode attributes. Each of
        /// them starts with the TMSAZ result type returned by GetResultType.
        /// </summary>
        private const string ELEM_PARENT_WELFARE_FATHER_CONTROL_VISIT_TYPE = "TMSAZA001";
        private const string ELEM_PARENT_WELFARE_FATHER_VISITATION_DATE = "TMSAZA002";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_NO_COMMENTS = "TMSAZA003";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_SAD = "TMSAZA004";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_ANXIETY = "TMSAZA005";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_SLEEP = "TMSAZA006";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_TROUBLE_FREE = "TMSAZA007";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_OTHER = "TMSAZA008";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_REFERRED = "TMSAZA009";
        private const string ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_COMMENTS = "TMSAZA010";

        /// <summary>
        /// Result type code for this schema; every element code and visit-type code in this class
        /// begins with this value.
        /// </summary>
        protected override string GetResultType()
        {
            return "TMSAZ";
        }

        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public bool HasNotBeenSaved {
            get;
            set;
        }

        /// <summary>
        /// Holds the visit-type code, one of the KEY constants. The visit-type property, the
        /// slotting switch and FindObject all read its Value.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_FATHER_CONTROL_VISIT_TYPE)]
        public TimeCareJournal.KlassString ControlVisitType
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_VISITATION_DATE)]
        public System.DateTime VisitationDate
        {
            get;
            set;
        }

        /// <summary>
        /// This flag is not turned into a label. GenerateContinuationNote passes it to AddSection
        /// on its own, next to the list of labels.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_NO_COMMENTS)]
        public bool FatherMentalConditionNoComments
        {
            get;
            set;
        }

        /// <summary>
        /// When true, this flag and each of the mental-condition flags after it add one label to
        /// the note section, in declaration order from Sad through Referred.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_SAD)]
        public bool FatherMentalConditionSad
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_ANXIETY)]
        public bool FatherMentalConditionAnxiety
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_SLEEP)]
        public bool FatherMentalConditionSleep
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_TROUBLE_FREE)]
        public bool FatherMentalConditionTroublefree
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_OTHER)]
        public bool FatherMentalConditionOther
        {
            get;
            set;
        }

        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_REFERRED)]
        public bool FatherMentalConditionReferred
        {
            get;
            set;
        }

        /// <summary>
        /// Free text handed to AddSection together with the flag labels and the no-comments flag.
        /// </summary>
        [SKSCode(ELEM_PARENT_WELFARE_FATHER_MENTAL_CONDITION_COMMENTS)]
        public string FatherMentalConditionComments
        {
            get;
            set;
        }

        /// <summary>
        /// Returns true while no header is attached, for example on a fresh object created by
        /// EnsureObject. Once a header is set, the answer comes from UIHelper.AllowJournalEdit
        /// applied to the header's documented date.
        /// </summary>
        public bool IsEditingAllowed()
        {
            if (Header == null)
                return true;

            return UIHelper.AllowJournalEdit(Header.DocumentedDate);
        }

        /// <summary>
        /// Maps ControlVisitType.Value back to the enum by comparing it against the four keys, so a
        /// value of TMSAZB001C yields C1. Any other code yields null, and
        /// AddJournalContinuationItems then logs a warning instead of adding an item.
        /// </summary>
        public ParentWelfareFatherSchemaVisitationTypes? ParentWelfareFatherSchemaVisitationType
        {
            get
            {
                if (ControlVisitType.Value == CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_A1)
                    return ParentWelfareFatherSchemaVisitationTypes.A1;
                if (ControlVisitType.Value == CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_B1)
                    return ParentWelfareFatherSchemaVisitationTypes.B1;
                if (ControlVisitType.Value == CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_C1)
                    return ParentWelfareFatherSchemaVisitationTypes.C1;
                if (ControlVisitType.Value == CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_D1)
                    return ParentWelfareFatherSchemaVisitationTypes.D1;

                return null;
            }
        }

    }
    /// <summary>
    /// These typed subclasses only preset ControlVisitType. An object created through
    /// newDataObject(visitation) therefore already resolves to its own visit type before any field
    /// is filled in.
    /// </summary>
    public class ParentWelfareFatherJournalSchemaDataObjectA1 : ParentWelfareFatherJournalSchemaDataObject
    {
        public ParentWelfareFatherJournalSchemaDataObjectA1()
        {
            ControlVisitType = new PrireRel.Journal.KlassString(ParentWelfareFatherJournalSchemaDataObject.CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_A1);
        }
    }
    public class ParentWelfareFatherJournalSchemaDataObjectB1 : ParentWelfareFatherJournalSchemaDataObject
    {
        public ParentWelfareFatherJournalSchemaDataObjectB1()
        {
            ControlVisitType = new PrireRel.Journal.KlassString(ParentWelfareFatherJournalSchemaDataObject.CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_B1);
        }
    }
    public class ParentWelfareFatherJournalSchemaDataObjectC1 : ParentWelfareFatherJournalSchemaDataObject
    {
        public ParentWelfareFatherJournalSchemaDataObjectC1()
        {
            ControlVisitType = new PrireRel.Journal.KlassString(ParentWelfareFatherJournalSchemaDataObject.CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_C1);
        }
    }
    public class ParentWelfareFatherJournalSchemaDataObjectD1 : ParentWelfareFatherJournalSchemaDataObject
    {
        public ParentWelfareFatherJournalSchemaDataObjectD1()
        {
            ControlVisitType = new PrireRel.Journal.KlassString(ParentWelfareFatherJournalSchemaDataObject.CONST_PARENT_WELFARE_FATHER_VISITATION_TYPE_KEY_D1);
        }
    }

    /// <summary>
    /// Manager for the father schema. COURSE_TITLE_NOTE_CHILD_ID is passed to the base constructor
    /// and is also the prefix used when matching course notes to a child.
    /// </summary>
    public class ParentWelfareFatherJournalSchemaBusinessManager : GenericOneItemManagerWithEntityNotePrefix
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private static string DIAGNOSE_CODE = "DZ010Z";
        private static string INTERVENTION_CODE = "AUX30072";

        /// <summary>
        /// A course note is expected to be this prefix directly followed by the child id; child 42
        /// gives PARENTWELFAREFATHER42.
        /// </summary>
        public const string COURSE_TITLE_NOTE_CHILD_ID = "PARENTWELFAREFATHER";


        public ParentWelfareFatherJournalSchemaBusinessManager(int entityId,
            TimeCareJournal.JournalInterventionResultManager JRM, TimeCareJournal.JournalEntryManager JEM)
            : base(entityId, JRM, JEM, COURSE_TITLE_NOTE_CHILD_ID)
        { }

        /// <summary>
        /// Untyped variant: the object it returns has no ControlVisitType preset, unlike the
        /// objects from the visit-type overload below.
        /// </summary>
        public override JournalSchemaDataObject newDataObject()
        {
            return new ParentWelfareFatherJournalSchemaDataObject();
        }

        /// <summary>
        /// Creates the typed subclass that matches the visit type. An enum value outside A1 to D1
        /// throws ApplicationException instead of returning null.
        /// </summary>
        public JournalSchemaDataObject newDataObject(ParentWelfareFatherSchemaVisitationTypes visitation)
        {
            JournalSchemaDataObject o;
            switch (visitation)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    o = new ParentWelfareFatherJournalSchemaDataObjectA1();
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    o = new ParentWelfareFatherJournalSchemaDataObjectB1();
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    o = new ParentWelfareFatherJournalSchemaDataObjectC1();
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    o = new ParentWelfareFatherJournalSchemaDataObjectD1();
                    break;
                default:
                    throw new System.ApplicationException("Unable to create data object. Unknown ParentWelfare visitation type code.");
            }
            return o;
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
        /// Returns a five-slot array indexed by visit type: A1 at 1, B1 at 2, C1 at 3 and D1 at 4.
        /// Slot 0 is not filled here. A slot stays null when there is no matching course, no
        /// headers, or no header of that type.
        /// </summary>
        public ParentWelfareFatherJournalSchemaDataObject[] GetParentWelfareFatherSchema(TimeCareObdeRaChild.DL.ChildObject childObject)
        {
            ParentWelfareFatherJournalSchemaBusinessManager parentWelfareFatherSchemaBM = this;

            ParentWelfareFatherJournalSchemaDataObject[] parentWelfareObjects = new ParentWelfareFatherJournalSchemaDataObject[5];
            JournalSchemaDataHeaderObject[] parentWelfareHeaders = new JournalSchemaDataHeaderObject[5];

            // find all active courses on this schema.
            PrireRel.Journal.JournalSchemaCourseObject JSCO_FatherWelfare = null;
            // Uses the first active course whose note starts with the prefix and, with the prefix
            // removed, equals the child id as text. For example, child 42 matches
            // PARENTWELFAREFATHER42 but not PARENTWELFAREFATHER420.
            TimeCareJournal.JournalSchemaCourseObject[] childCourses = parentWelfareFatherSchemaBM.getActiveCourses();
            if (childCourses.Length > 0)
            {
                foreach (TimeCareJournal.JournalSchemaCourseObject tempObject in childCourses)
                {
                    if (tempObject.getJournalEntryObject().Note.StartsWith(COURSE_TITLE_NOTE_CHILD_ID) && tempObject.getJournalEntryObject().Note.Replace(COURSE_TITLE_NOTE_CHILD_ID, "").Equals(System.Convert.ToString(childObject.ChildId)))
                    {
                        JSCO_FatherWelfare = tempObject;
                        break;
                    }
                }
            }

            if (JSCO_FatherWelfare != null)
            {
                // search for schemas in specific course.
                JournalSchemaDataHeaderObject[] journalSchemaDataHeaderObjects = parentWelfareFatherSchemaBM.getHeaders(JSCO_FatherWelfare);
                if (journalSchemaDataHeaderObjects.Length > 0)
                {
                    if (journalSchemaDataHeaderObjects.Length > 0)
                    {
                        foreach (TimeCareJournal.JournalSchemaDataHeaderObject objHeader in journalSchemaDataHeaderObjects)
                        {
                            // Every header in the course is loaded and cast to the father data
                            // object. The header is attached so that IsEditingAllowed can check
                            // its documented date.
                            ParentWelfareFatherJournalSchemaDataObject objSchema = (ParentWelfareFatherJournalSchemaDataObject)parentWelfareFatherSchemaBM.getDataObject(objHeader);
                            objSchema.Header = objHeader;

                            // put header and schema object in correct array
                            switch (objSchema.ControlVisitType.Value)
                            {
                                case "TMSAZB001A":
                                    parentWelfareObjects[1] = objSchema;
                                    parentWelfareHeaders[1] = objHeader;
                                    break;

                                case "TMSAZB001B":
                                    parentWelfareObjects[2] = objSchema;
                                    parentWelfareHeaders[2] = objHeader;
                                    break;

                                case "TMSAZB001C":
                                    parentWelfareObjects[3] = objSchema;
                                    parentWelfareHeaders[3] = objHeader;
                                    break;

                                case "TMSAZB001D":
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
        /// The base save handling runs first; only after it returns is a continuation item added
        /// for the saved visit.
        /// </summary>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // base
            base.OnJournalSchemaSaved(journalSchemaDataObject);

            AddJournalContinuationItems((ParentWelfareFatherJournalSchemaDataObject)journalSchemaDataObject);
        }

        /// <summary>
        /// Adds nothing, and only logs a warning, when the visit type cannot be resolved from
        /// ControlVisitType.
        /// </summary>
        private void AddJournalContinuationItems(ParentWelfareFatherJournalSchemaDataObject obj)
        {
            if (obj.ParentWelfareFatherSchemaVisitationType.HasValue)
            {

                ContinuationBusinessManager m = new ContinuationBusinessManager(_entityId);

                // The item is filed as a healthcare home visit for this manager's entity, and its
                // text is the generated note.
                ContinuationItem item = new ContinuationItem();
                item.ContinuationCategory = enumContinuationCategory.Healthcare;
                item.ContinuationType = enumContinuationType.HomeVisit;
                item.Text = GenerateContinuationNote(obj, obj.ParentWelfareFatherSchemaVisitationType.Value);
                m.add(item);

            }
            else
            {
                // log warning
                log.Warn("Unable to add journalContinuation items. ParentWelfareFatherSchemaVisitationType are not resolved.");
            }
        }


        /// <summary>
        /// Builds the note in two parts. The title is the fixed prefix plus the schema text for the
        /// visit type, together with the visit date. A single mental-condition section follows. An
        /// enum value outside A1 to D1 leaves the title as the bare prefix.
        /// </summary>
        internal string GenerateContinuationNote(ParentWelfareFatherJournalSchemaDataObject o, ParentWelfareFatherSchemaVisitationTypes parentWelfareSchemaVisitationTypes)
        {
            ContinuationNoteBuilder builder = new ContinuationNoteBuilder();

            string Schematext = "Forældretrivsel ";
            switch (parentWelfareSchemaVisitationTypes)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    Schematext += SchemaUIHelper.SchemaTextA1;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    Schematext += SchemaUIHelper.SchemaTextB1;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    Schematext += SchemaUIHelper.SchemaTextC1;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    Schematext += SchemaUIHelper.SchemaTextD1;
                    break;
            }
            builder.AddTitle(Schematext, o.VisitationDate, o, COURSE_TITLE_NOTE_CHILD_ID);

            // Adds one label for each true flag, in a fixed order. For example, Sad and Sleep both
            // true give the list Ked af det/trist, Søvnproblemer. The no-comments flag and the
            // comment text go to AddSection separately.
            List<string> listYesnoDetails9 = new List<string>();
            if (o.FatherMentalConditionSad)
            {
                listYesnoDetails9.Add("Ked af det/trist");
            }
            if (o.FatherMentalConditionAnxiety)
            {
                listYesnoDetails9.Add("Angst");
            }
            if (o.FatherMentalConditionSleep)
            {
                listYesnoDetails9.Add("Søvnproblemer");
            }
            if (o.FatherMentalConditionTroublefree)
            {
                listYesnoDetails9.Add("\"Problemløs\"");
            }
            if (o.FatherMentalConditionOther)
            {
                listYesnoDetails9.Add("Andet");
            }
            if (o.FatherMentalConditionReferred)
            {
                listYesnoDetails9.Add("Henvist");
            }
            builder.AddSection("Fars psykiske tilstand", listYesnoDetails9, o.FatherMentalConditionNoComments, o.FatherMentalConditionComments, null);

            return builder.ToString();
        }

        /// <summary>
        /// Finds the child's course through FindCourse and loads every header in it, keeping the
        /// object whose ControlVisitType equals the requested code. The loop does not stop at a
        /// match, so when several headers match, the last one is returned. It returns null when
        /// there is no course, no header, or no match.
        /// </summary>
        internal ParentWelfareFatherJournalSchemaDataObject FindObject(int childId, ParentWelfareFatherSchemaVisitationTypes visitType)
        {
            TimeCareJournal.JournalSchemaCourseObject course = FindCourse(childId);
            ParentWelfareFatherJournalSchemaDataObject parentWelfareFatherSchemaObject = null;
            if (course != null)
            {
                TimeCareJournal.JournalSchemaDataHeaderObject[] journalSchemaDataHeaderObjects = getHeaders(course);
                if (journalSchemaDataHeaderObjects.Length > 0)
                {
                    if (journalSchemaDataHeaderObjects.Length > 0)
                    {
                        foreach (TimeCareJournal.JournalSchemaDataHeaderObject objHeader in journalSchemaDataHeaderObjects)
                        {
                            ParentWelfareFatherJournalSchemaDataObject objSchema = (ParentWelfareFatherJournalSchemaDataObject)getDataObject(objHeader);
                            objSchema.Header = objHeader;

                            if (objSchema.ControlVisitType.Value == GetVisitTypeSKS(visitType))
                            {
                                parentWelfareFatherSchemaObject = objSchema;
                            }

                        }
                    }
                }
            }

            return parentWelfareFatherSchemaObject;
        }

        /// <summary>
        /// Returns the same strings as the KEY constants on the data object, and null for an enum
        /// value outside A1 to D1.
        /// </summary>
        private string GetVisitTypeSKS(ParentWelfareFatherSchemaVisitationTypes visitType)
        {
            switch (visitType)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    return "TMSAZB001A";
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    return "TMSAZB001B";
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    return "TMSAZB001C";
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    return "TMSAZB001D";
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
        public ParentWelfareFatherJournalSchemaDataObject EnsureObject(int childId, ParentWelfareFatherSchemaVisitationTypes visitationType)
        {
            // An existing object comes back with its loaded values and header attached; only a
            // missing one leads to creation.
            ParentWelfareFatherJournalSchemaDataObject obj = FindObject(childId, visitationType);

            // Extract data object
            if (obj == null)
            {
                // newDataObject throws for an unknown type, so PrepareCourse is never reached for
                // it. The new object has no header, so IsEditingAllowed returns true for it.
                obj = (ParentWelfareFatherJournalSchemaDataObject)newDataObject(visitationType);
                obj.Course = PrepareCourse(childId);
            }

            return obj;
        }
    }

}
