/*
 * Represents a parent record whose persisted values all sit in the inherited Items store, keyed by
 * the ITEM_ string constants; each property casts the stored entry on read and writes it back
 * directly. DatabaseField attributes pair the properties with field names. The parent's children
 * are held as a list of ParentChildRelationObject links, and ChildrenObjects turns each link into
 * a ChildObject through the child data manager; YoungestChild builds on that resolved list.
 * GetChildObject, KeyTags, UniqueKey and EntityTag give the framework the nested relation type,
 * the key field and the element name. The IPerson and IEntity members forward to the stored
 * properties, and two static helpers build a parent from a child or as a placeholder.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;
using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.Framework;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Parent.DL
{
    /// <summary>
    /// Each value-type property cast as (int) or (bool) unboxes its entry, so reading it before its
    /// item has been set throws; the nullable properties return null for a null entry instead.
    /// </summary>
    public class ParentObject : DataObject, IPerson, IEntity
    {
        /// <summary>
        /// A parent's role towards a child as its relation stores it (relationType keyword): mother
        /// and father as in ParentType, then guardian and court-ordered guardian.
        /// </summary>
        public enum ParentRole
        {
            /// <summary>
            /// MOTHER and FATHER take their numbers from ParentType, while GUARDIAN and
            /// COURT_ORDERD_GUARDIAN are fixed at 2 and 3, so the four roles only stay distinct if
            /// ParentType's values differ from 2 and 3.
            /// </summary>
            MOTHER = ParentType.Mother,
            FATHER = ParentType.Father,
            GUARDIAN = 2,
            COURT_ORDERD_GUARDIAN = 3
        }

        /// <summary>
        /// EntityTag returns this name for the entity's element.
        /// </summary>
        public const string XMLTAG_ENTITY = "parent";
        /// <summary>
        /// These keys index Items, but several DatabaseField attributes below repeat the same text
        /// as literals, so renaming a key means changing the matching literal too.
        /// </summary>
        public const string ITEM_PARENT_ID = "parentId";
        public const string ITEM_PARENT_FIRST_NAME = "firstName";
        public const string ITEM_PARENT_LAST_NAME = "lastName";
        public const string ITEM_PARENT_ADDRESS = "address";
        public const string ITEM_PARENT_ZIP = "zipCode";
        public const string ITEM_PARENT_PHONE = "phone";
        public const string ITEM_PARENT_EMAIL = "email";
        public const string ITEM_PARENT_CHILDREN = "children";
        public const string ITEM_PARENT_CPR = "cpr";
        public const string ITEM_PARENT_MOBILE_PHONE = "mobilePhone";
        public const string ITEM_PARENT_WORK_PHONE = "workPhone";
        public const string ITEM_PARENT_CITIZENSHIP = "citizenship";
        /// <summary>
        /// This lowercase key backs the NativeLanguage property, not a property named after spoken
        /// language.
        /// </summary>
        public const string ITEM_PARENT_SPOKEN_LANGUAGE = "spokenlanguage";
        public const string ITEM_PARENT_IMMIGRANT_FIRST_GENERATION = "immigrantFirstGeneration";
        public const string ITEM_PARENT_JOBTITLE = "jobTitle";
        public const string ITEM_PARENT_EDUCATION_10_GRADE_OR_LOWER = "education10gradeOrLower";
        public const string ITEM_PARENT_EDUCATION_UPPER_SECONDARY_SCHOOL = "educationUpperSecondarySchool";
        public const string ITEM_PARENT_VOCATIONAL_TRAINING = "vocationalTraining";
        public const string ITEM_PARENT_CATEGORY = "category";
        public const string ITEM_HEALTHCARE_PERSON = "healthcarePerson";
        public const string ITEM_LOCAL_AREA = "localarea";
        public const string ITEM_DISTRICT = "district";
        public const string ITEM_PARENT_ADDRESS_PROTECTION = "addressProtection";
        /// <summary>
        /// The stored key name differs from its constant: it backs HasDigitalPost, and
        /// ITEM_HAS_NEMSMS below backs HasNemSMS.
        /// </summary>
        public const string ITEM_HAS_DIGITALPOST = "isDKALMailSubscriber";
        public const string ITEM_BIRTH_DAY = "birthDay";
        public const string ITEM_HAS_NEMSMS = "isDKALSMSSubscriber";
        public const string ITEM_YELLOW_NOTE = "yellowNote";
        public const string ITEM_INTEPRETER_FROM = "intepreterRequiredFrom";
        public const string ITEM_INTEPRETER_REQUIRED = "intepreterRequired";
        public const string ITEM_PRIMARY_LANGUAGE = "primaryLanguage";
        public const string ITEM_PREGNANCY_DUE_DATE = "pregnancyDueDate";
        public const string ITEM_SECONDARY_HEALTHCARE_PERSON = "secondaryHealthcarePerson";
        public const string ITEM_CARE_LEVEL = "careLevel";
        public const string ITEM_PARTNER_PHYSICIAN = "partnerPhysician";
        public const string ITEM_PARTNER_CASE_WORKER = "partnerCaseWorker";
        public const string ITEM_PARTNER_INTERPRETER = "partnerInterpreter";
        public const string ITEM_PARTNER_OTHER1 = "partnerOther1";
        public const string ITEM_PARTNER_OTHER2 = "partnerOther2";
        public const string ITEM_PARTNER_OTHER3 = "partnerOther3";
        public const string ITEM_ARCHIVED = "archived";
        public const string ITEM_IS_MANUAL_EDITING_ALLOWED = "isManualEditingAllowed";
        public const string ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPALITY = "permissionToForwardToOtherMunicipality";
        public const string ITEM_PASSIVE = "passive";
        public const string ITEM_PERMISSION_TO_FORWARD_TO_MUNICIPALITY = "permissionToForwardToMunicipality";
        public const string ITEM_IS_PHONE_NUMBER_SECRET = "isPhoneNumberSecret";
        public const string ITEM_IS_VISIBLE_IN_PARENT_SOLUTION = "isVisibleInParentSolution";
        
        /// <summary>
        /// Only the exact, case-sensitive tag "childParentRelation" yields a new, empty relation
        /// object for the caller to fill; every other tag gets null.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case "childParentRelation":
                    return new ParentChildRelationObject();
                default:
                    return null;
            }
        }

        #region Persistent properties
        /// <summary>
        /// KeyTags and UniqueKey read this same entry, so Id, the key and UniqueKey always agree.
        /// </summary>
        [DatabaseField(ITEM_PARENT_ID)]
        public int Id
        {
            get { return (int)Items[ITEM_PARENT_ID]; }
            set { Items[ITEM_PARENT_ID] = value; }
        }

        [DatabaseField("cpr")]
        public string Cpr
        {
            get { return (string)Items[ITEM_PARENT_CPR]; }
            set { Items[ITEM_PARENT_CPR] = value; }
        }

        [DatabaseField("firstName")]
        public string FirstName
        {
            get { return (string)Items[ITEM_PARENT_FIRST_NAME]; }
            set { Items[ITEM_PARENT_FIRST_NAME] = value; }
        }

        [DatabaseField("lastName")]
        public string LastName
        {
            get { return (string)Items[ITEM_PARENT_LAST_NAME]; }
            set { Items[ITEM_PARENT_LAST_NAME] = value; }
        }

        [DatabaseField("address")]
        public string Address
        {
            get { return (string)Items[ITEM_PARENT_ADDRESS]; }
            set { Items[ITEM_PARENT_ADDRESS] = value; }
        }

        /// <summary>
        /// The entry must hold a boxed int or null; a boxed value of another numeric type fails
        /// this cast.
        /// </summary>
        [DatabaseField("zipCode")]
        public int? Zip
        {
            get { return (int?) Items[ITEM_PARENT_ZIP]; }
            set { Items[ITEM_PARENT_ZIP] = value; }
        }

        [DatabaseField("phone")]
        public string Phone
        {
            get { return (string)Items[ITEM_PARENT_PHONE]; }
            set { Items[ITEM_PARENT_PHONE] = value; }
        }

        [DatabaseField("workPhone")]
        public string WorkPhone
        {
            get { return (string)Items[ITEM_PARENT_WORK_PHONE]; }
            set { Items[ITEM_PARENT_WORK_PHONE] = value; }
        }

        [DatabaseField("mobilePhone")]
        public string MobilePhone
        {
            get { return (string)Items[ITEM_PARENT_MOBILE_PHONE]; }
            set { Items[ITEM_PARENT_MOBILE_PHONE] = value; }
        }

        [DatabaseField("email")]
        public string Email
        {
            get { return (string)Items[ITEM_PARENT_EMAIL]; }
            set { Items[ITEM_PARENT_EMAIL] = value; }
        }

        /// <summary>
        /// The getter returns the stored list itself, so adding to or removing from it changes this
        /// object's relations directly.
        /// </summary>
        [DatabaseField("children")]
        public List<ParentChildRelationObject> Children
        {
            get { return (List<ParentChildRelationObject>)Items[ITEM_PARENT_CHILDREN]; }
            set { Items[ITEM_PARENT_CHILDREN] = value; }
        }

        /// <summary>
        /// Builds a new list on every read, doing one data manager lookup per relation, and returns
        /// an empty list when Children is null or empty.
        /// </summary>
        public List<ChildObject> ChildrenObjects
        {
            get
            {
                List<ChildObject> children = new List<ChildObject>();

                if (Children == null)
                    return children;

                if (Children.Count == 0)
                    return children;

                foreach (ParentChildRelationObject child in Children)
                {
                    // The lookup takes the child id as a string; a null result means the relation
                    // points at a missing child and aborts the whole read.
                    ChildObject childTemp = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(child.ChildId.ToString());

                    if (childTemp == null)
                        throw new ApplicationException(string.Format("Fatal. Child (id:{0}) linked to parent (id:{1}) via relation table was not found.", child.ChildId, this.Id));

                    children.Add(childTemp);
                }
                return children;
            }
        }

        /// <summary>
        /// Returns the child with the latest birthDate, or null when there are none. Example: birth
        /// years 2015, 2019 and 2017 sort ascending to 2015, 2017, 2019, and the reverse puts 2019
        /// at index 0.
        /// </summary>
        public ChildObject YoungestChild
        {
            get
            {
                // This count check and the next line each read ChildrenObjects, so every child is
                // looked up twice per call.
                if (ChildrenObjects.Count == 0)
                    return null;

                List<ChildObject> tempList = ChildrenObjects;

                // Sorting is done on a freshly built list, so it never reorders Children;
                // List.Sort is not stable, so among equal birthDates the one returned is not
                // fixed.
                tempList.Sort(delegate(ChildObject p1, ChildObject p2)
                {
                    return p1.birthDate.CompareTo(p2.birthDate);
                });

                tempList.Reverse();

                return tempList[0];
            }
        }

        [DatabaseField("citizenship")]
        public int? Citizenship
        {
            get { return (int?)Items[ITEM_PARENT_CITIZENSHIP]; }
            set { Items[ITEM_PARENT_CITIZENSHIP] = value; }
        }

        [DatabaseField("spokenlanguage")]
        public int? NativeLanguage
        {
            get { return (int?)Items[ITEM_PARENT_SPOKEN_LANGUAGE]; }
            set { Items[ITEM_PARENT_SPOKEN_LANGUAGE] = value; }
        }

        [DatabaseField("immigrantFirstGeneration")]
        public enumEthnicity? ImmigrantFirstGeneration
        {
            get { return (enumEthnicity?)Items[ITEM_PARENT_IMMIGRANT_FIRST_GENERATION]; }
            set { Items[ITEM_PARENT_IMMIGRANT_FIRST_GENERATION] = value; }
        }

        [DatabaseField("jobTitle")]
        public string JobTitle
        {
            get { return (string)Items[ITEM_PARENT_JOBTITLE]; }
            set { Items[ITEM_PARENT_JOBTITLE] = value; }
        }

        /// <summary>
        /// choices.undetermined is never stored: the setter turns it into a null entry and the
        /// getter turns null back into undetermined.
        /// </summary>
        [DatabaseField("education10gradeOrLower")]
        public PrireRel.ObdeRa.Framework.choices education10gradeOrLower
        {
            get
            {
                if (Items[ITEM_PARENT_EDUCATION_10_GRADE_OR_LOWER] == null)
                    return choices.undetermined;

                return (choices)Items[ITEM_PARENT_EDUCATION_10_GRADE_OR_LOWER];
            }
            set
            {
                if (value == choices.undetermined)
                {
                    Items[ITEM_PARENT_EDUCATION_10_GRADE_OR_LOWER] = null;
                    return;
                }
                Items[ITEM_PARENT_EDUCATION_10_GRADE_OR_LOWER] = value;
            }
        }

        /// <summary>
        /// Uses the same undetermined-to-null mapping as education10gradeOrLower.
        /// </summary>
        [DatabaseField("educationUpperSecondarySchool")]
        public PrireRel.ObdeRa.Framework.choices educationUpperSecondarySchool
        {
            get
            {
                if (Items[ITEM_PARENT_EDUCATION_UPPER_SECONDARY_SCHOOL] == null)
                    return choices.undetermined;

                return (choices)Items[ITEM_PARENT_EDUCATION_UPPER_SECONDARY_SCHOOL];
            }
            set
            {
                if (value == choices.undetermined)
                {
                    Items[ITEM_PARENT_EDUCATION_UPPER_SECONDARY_SCHOOL] = null;
                    return;
                }
                Items[ITEM_PARENT_EDUCATION_UPPER_SECONDARY_SCHOOL] = value;
            }
        }

        /// <summary>
        /// Uses the same undetermined-to-null mapping as the education properties.
        /// </summary>
        [DatabaseField("vocationalTraining")]
        public PrireRel.ObdeRa.Framework.choices VocationalTraining
        {
            get
            {
                if (Items[ITEM_PARENT_VOCATIONAL_TRAINING] == null)
                    return choices.undetermined;
                
                return (choices)Items[ITEM_PARENT_VOCATIONAL_TRAINING];
            }
            set
            {
                if (value == choices.undetermined)
                {
                    Items[ITEM_PARENT_VOCATIONAL_TRAINING] = null;
                    return;
                }
                Items[ITEM_PARENT_VOCATIONAL_TRAINING] = value;
            }
        }

        [DatabaseField("category")]
        public int? Category
        {
            get { return (int?)Items[ITEM_PARENT_CATEGORY]; }
            set { Items[ITEM_PARENT_CATEGORY] = value; }
        }

        [DatabaseField("healthcarePerson")]
        public int? HealthcarePerson
        {
            get { return (int?)Items[ITEM_HEALTHCARE_PERSON]; }
            set { Items[ITEM_HEALTHCARE_PERSON] = value; }
        }

        [DatabaseField("localarea")]
        public int? LocalArea
        {
            get { return (int?)Items[ITEM_LOCAL_AREA]; }
            set { Items[ITEM_LOCAL_AREA] = value; }
        }

        [DatabaseField("district")]
        public int? District
        {
            get { return (int?)Items[ITEM_DISTRICT]; }
            set { Items[ITEM_DISTRICT] = value; }
        }

        /// <summary>
        /// The getter converts whatever is stored to text and parses it, so a stored bool or the
        /// text "True" or "true" gives true, while null, an empty string or text such as "1" gives
        /// false rather than throwing.
        /// </summary>
        [DatabaseField("addressProtection")]
        public bool AddressProtection
        {
            get 
            {
                bool parentAddressProtection;

                if (Boolean.TryParse(Convert.ToString(Items[ITEM_PARENT_ADDRESS_PROTECTION]), out parentAddressProtection))
                    return parentAddressProtection;
                return false;
            }
            set { Items[ITEM_PARENT_ADDRESS_PROTECTION] = value; }
        }

        /// <summary>
        /// Unlike AddressProtection, this plain cast throws when the entry is null.
        /// </summary>
        [DatabaseField("isDKALSMSSubscriber")]
        public bool HasNemSMS
        {
            get { return (bool)Items[ITEM_HAS_NEMSMS]; }
            set { Items[ITEM_HAS_NEMSMS] = value; }
        }

        [DatabaseField("isDKALMailSubscriber")]
        public bool HasDigitalPost
        {
            get { return (bool)Items[ITEM_HAS_DIGITALPOST]; }
            set { Items[ITEM_HAS_DIGITALPOST] = value; }
        }
        #endregion Persistent properties

        /// <summary>
        /// Builds a new one-element array on every read, naming the id field as the only key.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return (string[])(new ArrayList
                {
                    ITEM_PARENT_ID
                }).ToArray(typeof(string));
            }
        }

        /// <summary>
        /// Derived from Cpr through AgeCalculator on every read and not stored; it is separate from
        /// BirthDay, and nothing here keeps the two in step.
        /// </summary>
        public DateTime BirthDate
        {
            get { return AgeCalculator.CprToDate(this.Cpr); }
        }

        /// <summary>
        /// Unboxes a non-nullable DateTime, so the item must be set before reading.
        /// </summary>
        [DatabaseField("birthDay")]
        public DateTime BirthDay
        {
            get { return (DateTime)Items[ITEM_BIRTH_DAY]; }
            set { Items[ITEM_BIRTH_DAY] = value; }
        }

        #region IPerson
        public string PersonAddress
        {
            get { return this.Address; }
        }

        public string PersonCpr
        {
            get { return this.Cpr; }
        }

        public string PersonFirstName
        {
            get { return this.FirstName; }
        }

        public string PersonLastName
        {
            get { return this.LastName; }
        }

        /// <summary>
        /// Trim removes the joining space when a name part is missing. Example: FirstName set and
        /// LastName null gives "First " before trimming and "First" after; both null gives " " and
        /// then an empty string.
        /// </summary>
        public string PersonFullName
        {
            get { return (this.FirstName + " " + this.LastName).Trim(); }
        }

        public int? PersonZip
        {
            get { return this.Zip; }
        }

        /// <summary>
        /// The primary phone is taken from MobilePhone, not from Phone or WorkPhone.
        /// </summary>
        public string PersonPrimaryPhone
        {
            get { return this.MobilePhone; }
        }

        public string PersonPrimaryEmail
        {
            get { return this.Email; }
        }

        /// <summary>
        /// Reads HasNemSMS, so it throws when that item is unset.
        /// </summary>
        public bool PersonHasNemSMS
        {
            get { return this.HasNemSMS; }
        }

        public bool PersonHasDigitalPost
        {
            get { return this.HasDigitalPost; }
        }

        /// <summary>
        /// Returns Id, so the same unset-item rule applies.
        /// </summary>
        public int EntityId
        {
            get { return this.Id; }
        }
        #endregion

        /// <summary>
        /// The child's id becomes the parent's Id, so the result is keyed by a child id. Only the
        /// fields listed are set, so reading an unset non-nullable property such as Archived on the
        /// result throws, while Children is an empty list, so ChildrenObjects returns an empty
        /// list.
        /// </summary>
        public static ParentObject ConvertChildToParent(ChildObject child)
        {
            if (child == null) return null;

            ParentObject parent = new ParentObject()
            {
                Id = child.ChildId,
                Cpr = child.Cpr,
                FirstName = child.FirstName,
                LastName = child.LastName,
                HasNemSMS = child.HasNemSMS,
                HasDigitalPost = child.HasDigitalPost,
                MobilePhone = child.PrimaryPhone,
                Children = new List<ParentChildRelationObject>()
            };
            return parent;
            
        }

        /// <summary>
        /// Builds a placeholder with Id -1, Cpr "-1" and FirstName "-". LastName and the bool items
        /// stay unset, so PersonFullName gives "-" and properties such as HasNemSMS throw when
        /// read.
        /// </summary>
        public static ParentObject InstantiateDummy()
        {
            ParentObject dummyParent = new ParentObject()
            {
                Id = -1,
                Cpr = "-1",
                FirstName = "-",
                Children = new List<ParentChildRelationObject>()
            };
            return dummyParent;
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// The getter throws if no id is stored. The setter uses int.Parse, so non-numeric or empty
        /// text throws and nothing is stored.
        /// </summary>
        public override string UniqueKey
        {
            get { return ((Hashtable)this.Items)[ITEM_PARENT_ID].ToString(); }
            set { ((Hashtable)this.Items)[ITEM_PARENT_ID] = int.Parse(value); }
        }

        [DatabaseField("yellowNote")]
        public string YellowNote
        {
            get { return (string)Items[ITEM_YELLOW_NOTE]; }
            set { Items[ITEM_YELLOW_NOTE] = value; }
        }

        /// <summary>
        /// Holds an int or null; IntepreterRequired below holds the yes/no choice.
        /// </summary>
        [DatabaseField("intepreterRequiredFrom")]
        public int? IntepreterRequiredFrom
        {
            get { return (int?)Items[ITEM_INTEPRETER_FROM]; }
            set { Items[ITEM_INTEPRETER_FROM] = value; }
        }

        /// <summary>
        /// Uses the same undetermined-to-null mapping as the education properties.
        /// </summary>
        [DatabaseField("intepreterRequired")]
        public PrireRel.ObdeRa.Framework.choices IntepreterRequired
        {
            get
            {
                if (Items[ITEM_INTEPRETER_REQUIRED] == null)
                    return choices.undetermined;
                
                return (choices)Items[ITEM_INTEPRETER_REQUIRED];
            }
            set
            {
                if (value == choices.undetermined)
                {
                    Items[ITEM_INTEPRETER_REQUIRED] = null;
                    return;
                }
                Items[ITEM_INTEPRETER_REQUIRED] = value;
            }
        }

        [DatabaseField("primaryLanguage")]
        public string PrimaryLanguage
        {
            get { return (string)Items[ITEM_PRIMARY_LANGUAGE]; }
            set { Items[ITEM_PRIMARY_LANGUAGE] = value; }
        }

        /// <summary>
        /// Formats Cpr for display on each read and leaves the stored value unchanged.
        /// </summary>
        public string CprMassaged
        {
            get { return Formatter.MassageCPRString(this.Cpr); }
        }

        /// <summary>
        /// Nullable, so an unset entry reads as null instead of throwing.
        /// </summary>
        [DatabaseField("pregnancyDueDate")]
        public DateTime? PregnancyDueDate
        {
            get { return (DateTime?)Items[ITEM_PREGNANCY_DUE_DATE]; }
            set { Items[ITEM_PREGNANCY_DUE_DATE] = value; }
        }

        [DatabaseField("secondaryHealthcarePerson")]
        public int? SecondaryHealthcarePerson
        {
            get { return (int?)Items[ITEM_SECONDARY_HEALTHCARE_PERSON]; }
            set { Items[ITEM_SECONDARY_HEALTHCARE_PERSON] = value; }
        }

        [DatabaseField("careLevel")]
        public int? CareLevel
        {
            get { return (int?)Items[ITEM_CARE_LEVEL]; }
            set { Items[ITEM_CARE_LEVEL] = value; }
        }

        [DatabaseField("partnerPhysician")]
        public string PartnerPhysician
        {
            get { return (string)Items[ITEM_PARTNER_PHYSICIAN]; }
            set { Items[ITEM_PARTNER_PHYSICIAN] = value; }
        }

        [DatabaseField("partnerCaseWorker")]
        public string PartnerCaseWorker
        {
            get { return (string)Items[ITEM_PARTNER_CASE_WORKER]; }
            set { Items[ITEM_PARTNER_CASE_WORKER] = value; }
        }

        [DatabaseField("partnerInterpreter")]
        public string PartnerInterpreter
        {
            get { return (string)Items[ITEM_PARTNER_INTERPRETER]; }
            set { Items[ITEM_PARTNER_INTERPRETER] = value; }
        }

        [DatabaseField("partnerOther1")]
        public string PartnerOther1
        {
            get { return (string)Items[ITEM_PARTNER_OTHER1]; }
            set { Items[ITEM_PARTNER_OTHER1] = value; }
        }

        [DatabaseField("partnerOther2")]
        public string PartnerOther2
        {
            get { return (string)Items[ITEM_PARTNER_OTHER2]; }
            set { Items[ITEM_PARTNER_OTHER2] = value; }
        }

        [DatabaseField("partnerOther3")]
        public string PartnerOther3
        {
            get { return (string)Items[ITEM_PARTNER_OTHER3]; }
            set { Items[ITEM_PARTNER_OTHER3] = value; }
        }

        /// <summary>
        /// Like the other plain bool properties below, this throws when its entry is null.
        /// </summary>
        [DatabaseField("archived")]
        public bool Archived
        {
            get { return (bool)Items[ITEM_ARCHIVED]; }
            set { Items[ITEM_ARCHIVED] = value; }
        }

        [DatabaseField("isManualEditingAllowed")]
        public bool IsManualEditingAllowed
        {
            get { return (bool)Items[ITEM_IS_MANUAL_EDITING_ALLOWED]; }
            set { Items[ITEM_IS_MANUAL_EDITING_ALLOWED] = value; }
        }

        /// <summary>
        /// Unlike the other flags, this one is nullable, so an unset entry reads as null rather
        /// than throwing.
        /// </summary>
        [DatabaseField("permissionToForwardToOtherMunicipality")]
        public bool? PermissionToForwardToOtherMunicipality
        {
            get { return (bool?)Items[ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPALITY]; }
            set { Items[ITEM_PERMISSION_TO_FORWARD_TO_OTHER_MUNICIPALITY] = value; }
        }

        [DatabaseField("passive")]
        public bool Passive
        {
            get { return (bool)Items[ITEM_PASSIVE]; }
            set { Items[ITEM_PASSIVE] = value; }
        }

        /// <summary>
        /// Despite the similar name, this is stored as an int or null, not as a bool.
        /// </summary>
        [DatabaseField("permissionToForwardToMunicipality")]
        public int? PermissionToForwardToMunicipality
        {
            get { return (int?)Items[ITEM_PERMISSION_TO_FORWARD_TO_MUNICIPALITY]; }
            set { Items[ITEM_PERMISSION_TO_FORWARD_TO_MUNICIPALITY] = value; }
        }

        [DatabaseField("isPhoneNumberSecret")]
        public bool IsPhoneNumberSecret
        {
            get { return (bool)Items[ITEM_IS_PHONE_NUMBER_SECRET]; }
            set { Items[ITEM_IS_PHONE_NUMBER_SECRET] = value; }
        }

        [DatabaseField("isVisibleInParentSolution")]
        public bool IsVisibleInParentSolution
        {
            get { return (bool)Items[ITEM_IS_VISIBLE_IN_PARENT_SOLUTION]; }
            set { Items[ITEM_IS_VISIBLE_IN_PARENT_SOLUTION] = value; }
        }

        /// <summary>
        /// Always returns Parent, whatever data the object holds.
        /// </summary>
        public EntityType EntityType
        {
            get { return EntityType.Parent; }
        }

        /// <summary>
        /// The members take the default values 0, 1 and 2; ImmigrantFirstGeneration stores one of
        /// them or null.
        /// </summary>
        public enum enumEthnicity
        {
            FirstGeneration,
            SecondGeneration,
            Refugee
        }
    }
}
