using System;
using System.Collections.Generic;
using PrireRel.Data;

namespace PrireRel.General
{
    /// <summary>
    /// This is object for datahandling on a SchemaDefinition.
    /// It is used for vaccination-schemas, anaesthesia-schemas, etc.
    /// All preparations should be suited for one clinic.
    /// The XML-configuration is the configuration for specific clinic
    /// </summary>
    public class SchemaDefinitionObject : DataObject
    {
        public const string XMLTAG_ENTITY = "schemaDefinition";
        public const string ITEM_ID = "id";
        public const string ITEM_SKSKODE = "sKSKode";
        public const string ITEM_NAME = "name";
        public const string ITEM_VERSION = "version";
        public const string ITEM_TYPEID = "typeId";
        public const string ITEM_ISDYNAMIC = "isDynamic";
        public const string ITEM_MODULENUMBER = "moduleNumber";
        public const string ITEM_ISACTIVE = "isActive";
        public const string ITEM_CONFIGDATA = "configData";
        public const string ITEM_CLINICIDS = "clinicIds";
        /// <summary>
        /// Id is the only key tag, so records match by id alone.
        /// </summary>
        public override string[] KeyTags { get { return new string[] { ITEM_ID }; } }
        public SchemaDefinitionObject()
        {
        }
        #region properties
        public override string UniqueKey
        {
            // Id reads Items with an unboxing cast, so reading UniqueKey before Id is set throws.
            get { return Id.ToString(); }
            // int.Parse throws on a null, empty or non-numeric key.
            set { Id = int.Parse(value); }
        }
        /// <summary>
        /// Tag for specificering of eBase data definition
        /// </summary>
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Unique number is set to numeric value for speedup
        /// </summary>
        [DatabaseField(ITEM_ID)]
        public int Id
        {
            // The cast throws if the item was never set, because a null cannot unbox to int.
            get { return (int)Items[ITEM_ID]; }
            set { Items[ITEM_ID] = value; }
        }
        [DatabaseField(ITEM_NAME)]
        public string Name
        {
            get { return (string)Items[ITEM_NAME]; }
            set { Items[ITEM_NAME] = value; }
        }
        /// <summary>
        /// This may be null when no clinics are attached; Clinics and ActiveClinics check for that.
        /// </summary>
        [DatabaseField(ITEM_CLINICIDS)]
        public List<int> ClinicIds
        {
            get { return (List<int>)Items[ITEM_CLINICIDS]; }
            set { Items[ITEM_CLINICIDS] = value; }
        }

        /// <summary>
        /// The id of preparation used in eSundhed
        /// </summary>
        [DatabaseField(ITEM_SKSKODE)]
        public string SKSKode
        {
            get { return (string)Items[ITEM_SKSKODE]; }
            set { Items[ITEM_SKSKODE] = value; }
        }

        /// <summary>
        /// This seems to be version-information received from eSundhed
        /// </summary>
        [DatabaseField(ITEM_VERSION)]
        public DateTime Version
        {
            // Like Id, this throws if read before it has been assigned.
            get { return (DateTime)Items[ITEM_VERSION]; }
            set { Items[ITEM_VERSION] = value; }
        }

        /// <summary>
        /// refers to types declared in SchemaTypeManager for names of types
        /// </summary>
        [DatabaseField(ITEM_TYPEID)]
        public int TypeId
        {
            get { return (int)Items[ITEM_TYPEID]; }
            set { Items[ITEM_TYPEID] = value; }
        }

        /// <summary>
        /// True if the data in the schema is maintained via PrireRel. False if schema definitions is hardcoded,
        /// para, typical for anesteasiaschemas
        /// </summary>
        [DatabaseField(ITEM_ISDYNAMIC)]
        public bool IsDynamic
        {
            // Like Id, this throws if read before it has been assigned.
            get { return (bool)Items[ITEM_ISDYNAMIC]; }
            set { Items[ITEM_ISDYNAMIC] = value; }
        }

        /// <summary>
        /// Should be set if type is AnaestesiSchema which refers to a XML-schema for screen definition
        /// </summary>
        [DatabaseField(ITEM_MODULENUMBER)]
        public string ModuleNumber
        {
            get { return (string)Items[ITEM_MODULENUMBER]; }
            set { Items[ITEM_MODULENUMBER] = value; }
        }

        /// <summary>
        /// Set to false if the preparation do not exist in essundhed anymore. Remain in TMC for archival reasons and to prevent foreign key errors
        /// </summary>
        [DatabaseField(ITEM_ISACTIVE)]
        public bool IsActive
        {
            // Like Id, this throws if read before it has been assigned.
            get { return (bool)Items[ITEM_ISACTIVE]; }
            set { Items[ITEM_ISACTIVE] = value; }
        }

        /// <summary>
        /// The data is always stored in XML
        /// </summary>
        [DatabaseField(ITEM_CONFIGDATA)]
        public string ConfigData
        {
            get { return (string)Items[ITEM_CONFIGDATA]; }
            set { Items[ITEM_CONFIGDATA] = value; }
        }

        /// <summary>
        /// Retrieve the list of clinics which the preparation-schema refers to
        /// </summary>
        public System.Collections.ArrayList Clinics(DataManager clinicDataManager)
        {
            System.Collections.ArrayList al = new System.Collections.ArrayList();
            if (this.ClinicIds != null)
            {
                foreach (int clinicId in this.ClinicIds)
                {
                    al.Add(clinicDataManager.GetObjectByID(clinicId.ToString()));
                }
            }
            return al;
        }
        /// <summary>
        /// Retrieve the list of active clinics which the preparation-schema refers to
        /// </summary>
        public System.Collections.ArrayList ActiveClinics(DataManager clinicDataManager)
        {
            System.Collections.ArrayList al = new System.Collections.ArrayList();
            if (this.ClinicIds != null)
            {
                foreach (int clinicId in this.ClinicIds)
                {
                    // The cast assumes clinicDataManager returns ClinicObject instances.
                    ClinicObject clinic = (ClinicObject)clinicDataManager.GetObjectByID(clinicId.ToString());
                    if (clinic.IsActive)
                    {
                        al.Add(clinic);
                    }
                }
            }
            return al;
        }
        #endregion
    }
}
