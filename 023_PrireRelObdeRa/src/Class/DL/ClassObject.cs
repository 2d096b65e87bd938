/*
 * Represents one school class as a DataObject whose values all live in the inherited Items
 * collection, keyed by the ITEM_ string constants. Each typed property reads and writes one Items
 * entry under the same key that its DatabaseField attribute names, so renaming a key in one place
 * means renaming it in both. ClassId is the only key: UniqueKey, KeyTags and EntityId all go
 * through the classId entry. SchoolAndClass is computed on each read and is not stored in Items.
 */
using PrireRel.Interfaces;
using PrireRel.Data;
using System.Collections;

namespace PrireRel.ObdeRa.Class.DL {
    public class ClassObject : DataObject,IEntity 	{
        /// <summary>
        /// Returned by EntityTag as the tag naming this entity kind.
        /// </summary>
        public const string XMLTAG_ENTITY = "class";

        /// <summary>
        /// Stored as a boxed int, so both ClassId and the UniqueKey setter must keep putting int
        /// values here.
        /// </summary>
        public const string ITEM_CLASS_ID = "classId";
        public const string ITEM_SCHOOL_CODE = "schoolCode";
        public const string ITEM_SCHOOL = "school";
        public const string ITEM_CLASS_LEVEL = "classLevel";
        public const string ITEM_CLASS_BRANCH = "classBranch";
        public const string ITEM_CLASS_IDENTIFIER = "classIdentifier";
        public const string ITEM_TEACHER = "teacher";
        public const string ITEM_TEACHER_EMAIL = "teacherEmail";
        public const string ITEM_TEACHER_PHONE = "teacherPhone";
        public const string ITEM_TEACHER_ADDRESS = "teacherAddress";
        public const string ITEM_HEALTHCARE_PERSON_1 = "healthcarePerson1";
        public const string ITEM_HEALTHCARE_PERSON_2 = "healthcarePerson2";
        public const string ITEM_HEALTHCARE_PERSON_3 = "healthcarePerson3";
        public const string ITEM_EDITED_SINCE_CREATION = "editedSinceCreation";
        public const string ITEM_NUMBER_OF_CHILDREN = "numberOfChildren";
        public const string ITEM_IS_ACTIVE = "isActive";


        #region P instantiation
		public ClassObject() {
		}
        #endregion

        #region DataObject
        public override string UniqueKey {
            // Unlike ClassId, this reads the entry as text; the setter parses it back to the int
            // that ClassId casts.
            get { return (Items[ITEM_CLASS_ID]).ToString(); }
            // int.Parse throws a FormatException on non-numeric text; "42" stores the int 42.
            set { Items[ITEM_CLASS_ID] = int.Parse(value); }
        }
        #endregion

        #region IEntity

        /// <summary>
        /// Returns the constant XMLTAG_ENTITY, the same "class" for every instance.
        /// </summary>
        public override string EntityTag() {
            return XMLTAG_ENTITY;
        }


        #endregion

        #region P accessing

        [DatabaseField(ITEM_CLASS_ID)]
        public int ClassId {
            // These are unboxing casts: if the stored entry is null, the int and bool getters
            // throw, while the int? and bool? getters return null.
            get { return (int)Items[ITEM_CLASS_ID]; }
            set { Items[ITEM_CLASS_ID] = value; }
        }
        [DatabaseField(ITEM_SCHOOL_CODE)]
        public string SchoolCode {
            get { return (string)Items[ITEM_SCHOOL_CODE]; }
            set { Items[ITEM_SCHOOL_CODE] = value; }
        }
        [DatabaseField(ITEM_SCHOOL)]
        public string School {
            get { return (string)Items[ITEM_SCHOOL]; }
            set { Items[ITEM_SCHOOL] = value; }
        }
        /// <summary>
        /// Nullable, unlike IsActive, so an unset value reads back as null.
        /// </summary>
        [DatabaseField(ITEM_EDITED_SINCE_CREATION)]
        public bool? EditedSinceCreation {
            get { return (bool?)Items[ITEM_EDITED_SINCE_CREATION]; }
            set { Items[ITEM_EDITED_SINCE_CREATION] = value; }
        }
        [DatabaseField(ITEM_CLASS_LEVEL)]
        public int ClassLevel {
            get { return (int)Items[ITEM_CLASS_LEVEL]; }
            set { Items[ITEM_CLASS_LEVEL] = value; }
        }
        [DatabaseField(ITEM_CLASS_BRANCH)]
        public string ClassBranch {
            get { return (string)Items[ITEM_CLASS_BRANCH]; }
            set { Items[ITEM_CLASS_BRANCH] = value; }
        }
        [DatabaseField(ITEM_CLASS_IDENTIFIER)]
        public string ClassIdentifier {
            get { return (string)Items[ITEM_CLASS_IDENTIFIER]; }
            set { Items[ITEM_CLASS_IDENTIFIER] = value; }
        }
        /// <summary>
        /// Built from School, ClassLevel and ClassBranch; for example, School "North", level 3 and
        /// branch "b" give "North - 3b".
        /// </summary>
        public string SchoolAndClass {
            get {
                string SchoolAndClass = "";
                // A null or empty School skips the level and branch entirely and yields " - ".
                if ((School ?? "") != "")
                    SchoolAndClass = School + " - " + ClassLevel + ClassBranch;
                else
                    SchoolAndClass = " - ";

                return SchoolAndClass;
            }
        }

        [DatabaseField(ITEM_TEACHER)]
        public string Teacher {
            get { return (string)Items[ITEM_TEACHER]; }
            set { Items[ITEM_TEACHER] = value; }
        }
        [DatabaseField(ITEM_TEACHER_EMAIL)]
        public string TeacherEmail {
            get { return (string)Items[ITEM_TEACHER_EMAIL]; }
            set { Items[ITEM_TEACHER_EMAIL] = value; }
        }
        [DatabaseField(ITEM_TEACHER_PHONE)]
        public string TeacherPhone {
            get { return (string)Items[ITEM_TEACHER_PHONE]; }
            set { Items[ITEM_TEACHER_PHONE] = value; }
        }
        [DatabaseField(ITEM_TEACHER_ADDRESS)]
        public string TeacherAddress {
            get { return (string)Items[ITEM_TEACHER_ADDRESS]; }
            set { Items[ITEM_TEACHER_ADDRESS] = value; }
        }


        /// <summary>
        /// Nullable ints, so these three entries may hold null without the getter throwing.
        /// </summary>
        [DatabaseField(ITEM_HEALTHCARE_PERSON_1)]
        public int? HealthcarePerson1
        {
            get { return (int?)Items[ITEM_HEALTHCARE_PERSON_1]; }
            set { Items[ITEM_HEALTHCARE_PERSON_1] = value; }
        }

        [DatabaseField(ITEM_HEALTHCARE_PERSON_2)]
        public int? HealthcarePerson2
        {
            get { return (int?)Items[ITEM_HEALTHCARE_PERSON_2]; }
            set { Items[ITEM_HEALTHCARE_PERSON_2] = value; }
        }

        [DatabaseField(ITEM_HEALTHCARE_PERSON_3)]
        public int? HealthcarePerson3
        {
            get { return (int?)Items[ITEM_HEALTHCARE_PERSON_3]; }
            set { Items[ITEM_HEALTHCARE_PERSON_3] = value; }
        }

        /// <summary>
        /// Read by the search list both as text for display and as the raw int for sorting.
        /// </summary>
        [DatabaseField(ITEM_NUMBER_OF_CHILDREN)]
        public int NumberOfChildren { 
            get { return (int)Items[ITEM_NUMBER_OF_CHILDREN]; }
            set { Items[ITEM_NUMBER_OF_CHILDREN] = value; }
        }

        [DatabaseField(ITEM_IS_ACTIVE)]
        public bool IsActive {
            get { return (bool)Items[ITEM_IS_ACTIVE]; }
            set { Items[ITEM_IS_ACTIVE] = value; }
        }

        #region DataObject
        /// <summary>
        /// Lists the key entries of this object; here that is only classId, rebuilt as a new
        /// one-element array on each read.
        /// </summary>
        public override string[] KeyTags {
            get {
                ArrayList tags = new ArrayList();
                tags.Add(ITEM_CLASS_ID);
                return (string[])tags.ToArray(typeof(string));
            }
        }
        #endregion

        #endregion




        #region IEntity
        /// <summary>
        /// Same value as ClassId, so the same null-entry cast rule applies.
        /// </summary>
        public int EntityId {
            get { return ClassId; }
        }

        public PrireRel.Interfaces.EntityType EntityType {
            // Always EntityType.Class, whatever the stored items hold.
            get { return EntityType.Class; }
        }
        #endregion
	}
}
