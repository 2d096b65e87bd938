/*
 * Stores one journal entry as a property bag: each typed property reads and writes the inherited
 * Items store under one of the ITEM_ string keys, and its DatabaseFieldAttribute repeats that
 * key's text. Three of those items, the event id, DiagnosisGepjId and InterventionGepjId, form the
 * entry's identity. UniqueKey joins them into a string, and KeyTags names the same items in the
 * same order. GetChildObject supplies an empty JournalMaterialObject for a "journalMaterial" child
 * tag. EntityTag returns the "journalEntry" tag. The IEntity side exposes PatientId as EntityId.
 */
using System;
using System.Collections.Generic;

using PrireRel.Data;
using PrireRel.Interfaces;

namespace PrireRel.Journal
{
    /// <summary>
    /// Summary description for JournalEntryObject.
    /// </summary>
    public class JournalEntryObject : DataObject, IEntity
    {        
        /// <summary>
        /// EntityTag returns this text.
        /// </summary>
        public const string XMLTAG_ENTITY = "journalEntry";

        #region SESSION ITEMS
        /// <summary>
        /// These are keys into the inherited Items store. Each property below uses one of them, and
        /// its DatabaseFieldAttribute literal carries the same text. Changing a value here without
        /// changing the matching attribute makes the two differ.
        /// </summary>
        public const string ITEM_PATIENT_ID = "patientId";
        public const string ITEM_DIAGNOSIS_TERM = "diagBegreb";
        public const string ITEM_DIAGNOSIS_GEPJ_ID = "diagGepjId";
        public const string ITEM_DIAGNOSIS_CLASS_ID = "diagKlassId";
        public const string ITEM_DIAGNOSIS_LOCATION = "diagLokation";
        public const string ITEM_DIAGNOSIS_TYPE = "diagType";
        public const string ITEM_DIAGNOSIS_STATUS_DOCUMENTED = "diagStatusDokumenteret";
        public const string ITEM_DIAGNOSIS_STATUS_DOCUMENTED_BY = "diagStatusDokumenteretAf";
        public const string ITEM_DIAGNOSIS_STATUS_DECIDED = "diagStatusBesluttet";
        public const string ITEM_DIAGNOSIS_STATUS_DECIDED_BY = "diagStatusBesluttetAf";
        public const string ITEM_DIAGNOSIS_STATUS_CLASS_ID = "diagStatusKlassId";
        /// <summary>
        /// This key backs the plain int DiagnosisParentDiagnose, which throws on read when the
        /// stored value is null.
        /// </summary>
        public const string ITEM_DIAGNOSIS_PARENT_DIAGNOSE = "diagUdgoererDelDiagnoseAf";
        public const string ITEM_INTERVENTION_TERM = "interventBegreb";
        public const string ITEM_INTERVENTION_GEPJ_ID = "interventGepjId";
        public const string ITEM_INTERVENTION_CLASS_ID = "interventKlassId";
        public const string ITEM_INTERVENTION_LOCATION = "interventLokation";
        public const string ITEM_INTERVENTION_TYPE = "interventType";
        public const string ITEM_INTERVENTION_STATUS_DOCUMENTED = "interventStatusDokumenteret";
        public const string ITEM_INTERVENTION_STATUS_DOCUMENTED_BY = "interventStatusDokumenteretAf";
        public const string ITEM_INTERVENTION_STATUS_DECIDED = "interventStatusBesluttet";
        public const string ITEM_INTERVENTION_STATUS_DECIDED_BY = "interventStatusBesluttetAf";
        public const string ITEM_INTERVENTION_STATUS_CLASS_ID = "interventStatusKlassId";

        /// <summary>
        /// These two keys start with "intervention", while the other intervention keys start with
        /// "intervent". The attribute literals on InterventionStatusExpectedStart and
        /// InterventionStatusExpectedDuration repeat this spelling exactly.
        /// </summary>
        public const string ITEM_INTERVENTION_STATUS_EXPECTED_START = "interventionStatusExpectedStart";
        public const string ITEM_INTERVENTION_STATUS_EXPECTED_DURATION = "interventionStatusExpectedDuration";

        /// <summary>
        /// This item holds a List&lt;JournalMaterialObject&gt; rather than a scalar value.
        /// </summary>
        public const string ITEM_MATERIAL_LIST = "materialList";
        /// <summary>
        /// The event id is the first of the three KeyTags and the first part of UniqueKey.
        /// </summary>
        public const string ITEM_EVENT_ID = "forloebId";
        public const string ITEM_NOTE = "note";
        /// <summary>
        /// This item holds an EntityType value, which the EntityType property unboxes on read.
        /// </summary>
        public const string ITEM_ENTITY_TYPE = "entityType";

        public const int CONST_LOCATION_PATIENT = 313;

        /// <summary>
        /// Both sys items are read and written as strings, and neither takes part in UniqueKey or
        /// KeyTags.
        /// </summary>
        public const string ITEM_SYS_STATUS_FOR_OTHER_OPEN = "sysStatusForOtherOpen";
        public const string ITEM_SYS_DEPARTMENT_JOURNAL = "sysDepartmentJournal";
        #endregion


        #region Ctor && Child Object

        /// <summary>
        /// Maps a child element tag to a fresh, empty object. Only "journalMaterial" is recognised.
        /// The string switch matches exactly and is case-sensitive, so any other tag, including
        /// "JournalMaterial", returns null.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName)
            {
                case "journalMaterial":
                    return new JournalMaterialObject();
                default:
                    return null;
            }
        }

        public JournalEntryObject() : base() {}
        #endregion

        #region DataObject overrides
        public override string UniqueKey
        {
            get
            {
                // The parts are joined with '|'. EventId "E7", DiagnosisGepjId 3 and
                // InterventionGepjId 45 give "E7|3|45". A null EventId adds nothing, and the key
                // then starts with the separator.
                return EventId + "|" + DiagnosisGepjId + "|" + InterventionGepjId;
            }

            // The setter writes the whole value into EventId without splitting it on '|', and the
            // two id items keep their current values. With ids 3 and 45, setting "E7" makes the
            // getter return "E7|3|45". Setting "E7|3|45" makes the getter return "E7|3|45|3|45".
            set
            {
                EventId = value;
            }
        }
        
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        #endregion

        #region DB Attributes

        /// <summary>
        /// PatientId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("patientId")]
        public int PatientId
        {
            // The getter unboxes the stored object to int. A null stored value throws
            // NullReferenceException, and a boxed value of another type, such as a long, throws
            // InvalidCastException. EntityId reads through this getter, so it fails the same way.
            get
            {
                return (int)Items[ITEM_PATIENT_ID];
            }

            set
            {
                Items[ITEM_PATIENT_ID] = value;
            }
        }

        /// <summary>
        /// DiagnosisTerm, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagBegreb")]
        public string DiagnosisTerm
        {
            // String items are read with a reference cast, so a null stored value comes back as
            // null instead of throwing.
            get
            {
                return (string)Items[ITEM_DIAGNOSIS_TERM];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_TERM] = value;
            }
        }
        /// <summary>
        /// DiagnosisGepjId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagGepjId")]
        public int DiagnosisGepjId
        {
            // UniqueKey reads this property, so a null stored value here also makes building the
            // key throw.
            get
            {
                return (int)Items[ITEM_DIAGNOSIS_GEPJ_ID];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_GEPJ_ID] = value;
            }
        }
    
        /// <summary>
        /// DiagnosisClassId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagKlassId")]
        public string DiagnosisClassId
        {
            get
            {
                return (string)Items[ITEM_DIAGNOSIS_CLASS_ID];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_CLASS_ID] = value;
            }
        }

        /// <summary>
        /// DiagnosisLocation, database-związany, nullable. 
        /// </summary>
        [DatabaseFieldAttribute("diagLokation")]
        public int? DiagnosisLocation
        {
            // Because this property is a nullable int, a null stored value returns null. The plain
            // int properties throw in the same case.
            get
            {
                return (int?)Items[ITEM_DIAGNOSIS_LOCATION];
            }

            // Assigning null stores a null reference under the key.
            set
            {
                Items[ITEM_DIAGNOSIS_LOCATION] = value;
            }
        }

        /// <summary>
        /// DiagnosisType, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagType")]
        public string DiagnosisType
        {
            get
            {
                return (string)Items[ITEM_DIAGNOSIS_TYPE];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_TYPE] = value;
            }
        }

        /// <summary>
        /// DiagnosisStatusDocumented, database-związany, nullable.
        /// </summary>
        [DatabaseFieldAttribute("diagStatusDokumenteret")]
        public DateTime? DiagnosisStatusDocumented
        {
            // Returns null when the stored value is null. A non-null stored value must be a boxed
            // DateTime, or the cast throws.
            get
            {
                return (DateTime?)Items[ITEM_DIAGNOSIS_STATUS_DOCUMENTED];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_STATUS_DOCUMENTED] = value;
            }
        }
        /// <summary>
        /// DiagnosisStatusDocumentedBy, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagStatusDokumenteretAf")]
        public int DiagnosisStatusDocumentedBy
        {
            // This is a plain int, although the date it accompanies is nullable. Reading it with a
            // null stored value throws, even when DiagnosisStatusDocumented is null.
            get
            {
                return (int)Items[ITEM_DIAGNOSIS_STATUS_DOCUMENTED_BY];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_STATUS_DOCUMENTED_BY] = value;
            }
        }   
        
        /// <summary>
        /// DiagnosisStatusClassId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("diagStatusKlassId")]
        public string DiagnosisStatusClassId
        {
            get
            {
                return (string)Items[ITEM_DIAGNOSIS_STATUS_CLASS_ID];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_STATUS_CLASS_ID] = value;
            }
        }

        /// <summary>
        /// InterventionTerm, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventBegreb")]
        public string InterventionTerm
        {
            get
            {
                return (string)Items[ITEM_INTERVENTION_TERM];
            }

            set
            {
                Items[ITEM_INTERVENTION_TERM] = value;
            }
        }
        /// <summary>
        /// InterventionGepjId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventGepjId")]
        public int InterventionGepjId
        {
            // This is the third part of UniqueKey and the third entry of KeyTags.
            get
            {
                return (int)Items[ITEM_INTERVENTION_GEPJ_ID];
            }

            set
            {
                Items[ITEM_INTERVENTION_GEPJ_ID] = value;
            }
        }
    
        /// <summary>
        /// InterventionClassId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventKlassId")]
        public string InterventionClassId
        {
            get
            {
                return (string)Items[ITEM_INTERVENTION_CLASS_ID];
            }

            set
            {
                Items[ITEM_INTERVENTION_CLASS_ID] = value;
            }
        }  

        /// <summary>
        /// InterventionLocation, database-związany, nullable. 
        /// </summary>
        [DatabaseFieldAttribute("interventLokation")]
        public int? InterventionLocation
        {
            // A null stored value reads as null, the same as DiagnosisLocation.
            get
            {
                return (int?)Items[ITEM_INTERVENTION_LOCATION];
            }

            set
            {
                Items[ITEM_INTERVENTION_LOCATION] = value;
            }
        }


        /// <summary>
        /// InterventionType, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventType")]
        public string InterventionType
        {
            get
            {
                return (string)Items[ITEM_INTERVENTION_TYPE];
            }

            set
            {
                Items[ITEM_INTERVENTION_TYPE] = value;
            }
        }

        /// <summary>
        /// InterventionStatusDocumented, database-związany, nullable.
        /// </summary>
        [DatabaseFieldAttribute("interventStatusDokumenteret")]
        public DateTime? InterventionStatusDocumented
        {
            // Returns null for a null stored value. The companion InterventionStatusDocumentedBy
            // is a plain int and throws in that case.
            get
            {
                return (DateTime?)Items[ITEM_INTERVENTION_STATUS_DOCUMENTED];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_DOCUMENTED] = value;
            }
        }
        /// <summary>
        /// InterventionStatusDocumentedBy, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventStatusDokumenteretAf")]
        public int InterventionStatusDocumentedBy
        {
            get
            {
                return (int)Items[ITEM_INTERVENTION_STATUS_DOCUMENTED_BY];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_DOCUMENTED_BY] = value;
            }
        }   
        
        /// <summary>
        /// InterventionStatusClassId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventStatusKlassId")]
        public string InterventionStatusClassId
        {
            get
            {
                return (string)Items[ITEM_INTERVENTION_STATUS_CLASS_ID];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_CLASS_ID] = value;
            }
        }


        /// <summary>
        /// EventId, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("forloebId")]
        public string EventId
        {
            // The UniqueKey getter reads this property first, and the UniqueKey setter writes it.
            get
            {
                return (string)Items[ITEM_EVENT_ID];
            }

            set
            {
                Items[ITEM_EVENT_ID] = value;
            }
        }

        /// <summary>
        /// List of Materials, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("materialList")]
        public List<JournalMaterialObject> MaterialList
        {
            get
            {
                // Returns the stored list object, or null if the stored value is null. If a
                // different collection type, such as an ArrayList, was stored under this key, the
                // cast throws InvalidCastException.
                return (List<JournalMaterialObject>)Items[ITEM_MATERIAL_LIST];
            }
            set
            {
                Items[ITEM_MATERIAL_LIST] = value;
            }
        }

        /// <summary>
        /// Note, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("note")]
        public string Note
        {
            get
            {
                return (string)Items[ITEM_NOTE];
            }

            set
            {
                Items[ITEM_NOTE] = value;
            }
        }

        /// <summary>
        /// sysStatusForOtherOpen, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("sysStatusForOtherOpen")]
        public string SysStatusForOtherOpen
        {
            // This is a plain string item that is not part of the key. A null stored value reads
            // as null.
            get
            {
                return (string)Items[ITEM_SYS_STATUS_FOR_OTHER_OPEN];
            }

            set
            {
                Items[ITEM_SYS_STATUS_FOR_OTHER_OPEN] = value;
            }
        }

        /// <summary>
        /// sysDepartmentJournal, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("sysDepartmentJournal")]
        public string SysDepartmentJournal
        {
            // This is a plain string item like SysStatusForOtherOpen and does not affect identity.
            get
            {
                return (string)Items[ITEM_SYS_DEPARTMENT_JOURNAL];
            }

            set
            {
                Items[ITEM_SYS_DEPARTMENT_JOURNAL] = value;
            }
        }

        /// <summary>
        /// DiagnosisStatusDecided, database-związany, nullable.
        /// </summary>
        [DatabaseFieldAttribute("diagStatusBesluttet")]
        public DateTime? DiagnosisStatusDecided
        {
            // This is a nullable date, so a null stored value reads as null.
            get
            {
                return (DateTime?)Items[ITEM_DIAGNOSIS_STATUS_DECIDED];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_STATUS_DECIDED] = value;
            }
        }
        /// <summary>
        /// DiagnosisStatusDecidedBy, database-związany. 
        /// </summary>
        [DatabaseFieldAttribute("diagStatusBesluttetAf")]
        public int DiagnosisStatusDecidedBy
        {
            // This is a plain int, so reading it with a null stored value throws, even when
            // DiagnosisStatusDecided is null.
            get
            {
                return (int)Items[ITEM_DIAGNOSIS_STATUS_DECIDED_BY];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_STATUS_DECIDED_BY] = value;
            }
        }
        
        /// <summary>
        /// InterventionStatusDecided, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventStatusBesluttet")]
        public DateTime? InterventionStatusDecided
        {
            // This is a nullable date with the same null behaviour as the other nullable dates
            // here.
            get
            {
                return (DateTime?)Items[ITEM_INTERVENTION_STATUS_DECIDED];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_DECIDED] = value;
            }
        }
        /// <summary>
        /// InterventionStatusDecidedBy, database-związany. 
        /// </summary>
        [DatabaseFieldAttribute("interventStatusBesluttetAf")]
        public int InterventionStatusDecidedBy
        {
            // This is a plain int and throws on read when the stored value is null.
            get
            {
                return (int)Items[ITEM_INTERVENTION_STATUS_DECIDED_BY];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_DECIDED_BY] = value;
            }
        }

        /// <summary>
        /// InterventionStatusExpectedStart, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventionStatusExpectedStart")]
        public DateTime? InterventionStatusExpectedStart
        {
            // This is a nullable date stored under the key with the longer "intervention" prefix.
            get
            {
                return (DateTime?)Items[ITEM_INTERVENTION_STATUS_EXPECTED_START];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_EXPECTED_START] = value;
            }
        }

        /// <summary>
        /// InterventionStatusExpected Duration, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("interventionStatusExpectedDuration")]
        public int InterventionStatusExpectedDuration
        {
            // This is a plain int, although the start it goes with is nullable. Reading it with a
            // null stored value throws.
            get
            {
                return (int)Items[ITEM_INTERVENTION_STATUS_EXPECTED_DURATION];
            }

            set
            {
                Items[ITEM_INTERVENTION_STATUS_EXPECTED_DURATION] = value;
            }
        }
        /// <summary>
        /// DiagnosisParentDiagnose, database-związany. 
        /// </summary>
        [DatabaseFieldAttribute("diagUdgoererDelDiagnoseAf")]
        public int DiagnosisParentDiagnose
        {
            get
            {
                // This is a plain int, unboxed on read, so it throws for a null stored value.
                return (int)Items[ITEM_DIAGNOSIS_PARENT_DIAGNOSE];
            }

            set
            {
                Items[ITEM_DIAGNOSIS_PARENT_DIAGNOSE] = value;
            }
        }

        /// <summary>
        /// Names the same three items that UniqueKey joins, in the same order. A new array is built
        /// on each read, so a caller that changes the returned array does not affect later reads.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_EVENT_ID, ITEM_DIAGNOSIS_GEPJ_ID, ITEM_INTERVENTION_GEPJ_ID };
            }
        }

        /// <summary>
        /// Identifies the entity by PatientId rather than by the key items. Two entries for the
        /// same patient therefore share an EntityId while their UniqueKey values differ.
        /// </summary>
        public int EntityId
        {
            get
            {
                return PatientId;
            }
        }

        /// <summary>
        /// EntityType, database-związany.
        /// </summary>
        [DatabaseFieldAttribute("entityType")]
        public EntityType EntityType
        {
            // The getter unboxes the stored item to EntityType, so a null stored value throws.
            get
            {
                return (EntityType)Items[ITEM_ENTITY_TYPE];
            }
            set
            {
                Items[ITEM_ENTITY_TYPE] = value;
            }
        }

        #endregion
    }
}
