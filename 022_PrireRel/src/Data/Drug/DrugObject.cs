/*
 * Full drug record: the descriptor fields plus strength, form, two dispensing flags, and lists of
 * valid indications and dosages. EntityTag gives lMSDrug instead of the inherited
 * lMSDrugDescriptor, while UniqueKey and KeyTags still come from the descriptor, so the key stays
 * drugId. GetChildObject turns the tag of a nested element into an empty DrugDescriptorDosisObject
 * or DrugDescriptorIndicationObject. The two list properties only read whatever lists the Items
 * hold.
 */
using System;
using System.Collections.Generic;

namespace PrireRel.Data.Drug
{
    public class DrugObject : DrugDescriptorObject
    {
        #region Constants
        /// <summary>
        /// A separate name leaves the inherited XMLTAG_ENTITY constant unchanged for code that
        /// reads it through this type.
        /// </summary>
        public const string XMLTAG_ENTITY2="lMSDrug";

        public const string ITEM_VALID_FOR_DOSIS_DISPENSING = "validForDosisDispensing";
        public const string ITEM_VALID_FOR_REPEAT_DISPENSING = "validForRepeatDispensing";
        public const string ITEM_VALID_INDICATIONS = "validIndications";
        public const string ITEM_VALID_DOSAGES = "validDosages";
        public const string ITEM_DRUG_STRENGTH = "drugStrength";
        public const string ITEM_DRUG_FORM = "drugForm";
        #endregion
        [DatabaseField("drugStrength")]
        public string DrugStrength
        {
            get
            {
                return (string)this.Items[ITEM_DRUG_STRENGTH];
            }
            set
            {
                this.Items[ITEM_DRUG_STRENGTH] = value;
            }
        }
        [DatabaseField("drugForm")]
        public string DrugForm
        {
            get
            {
                return (string)this.Items[ITEM_DRUG_FORM];
            }
            set
            {
                this.Items[ITEM_DRUG_FORM] = value;
            }
        }
        
        // FIELD: validForDosisDispensing
        [DatabaseField("validForDosisDispensing")]
        public bool ValidForDosisDispensing
        {
            get
            {
                // Unboxing cast: a null or non-Boolean item throws rather than reading as false.
                return (Boolean)Items[ITEM_VALID_FOR_DOSIS_DISPENSING];
            }
            set
            {
                Items[ITEM_VALID_FOR_DOSIS_DISPENSING] = value;
            }
        }
        // FIELD: validForRepeatDispensing
        [DatabaseField("validForRepeatDispensing")]
        public bool ValidForRepeatDispensing
        {
            get
            {
                return (Boolean)Items[ITEM_VALID_FOR_REPEAT_DISPENSING];
            }
            set
            {
                // Unlike the other setters, this one writes through SetField instead of assigning
                // Items directly.
                SetField(ITEM_VALID_FOR_REPEAT_DISPENSING, value);
            }
        }
        // COLLECTION: validIndications
        [DatabaseField("validIndications")]
        public System.Collections.Generic.List<DrugDescriptorIndicationObject> ValidIndications
        {
            // No setter, so callers change the list in place; the result is null when the item
            // holds null.
            get
            {
                return (System.Collections.Generic.List<DrugDescriptorIndicationObject>)Items[ITEM_VALID_INDICATIONS];
            }
        }
        // COLLECTION: validDosages
        [DatabaseField("validDosages")]
        public System.Collections.Generic.List<DrugDescriptorDosisObject> ValidDosis
        {
            get
            {
                return (System.Collections.Generic.List<DrugDescriptorDosisObject>)Items[ITEM_VALID_DOSAGES];
            }
        }
        public override string EntityTag()
        {
            return XMLTAG_ENTITY2;
        }
        /// <summary>
        /// Any tag other than the two descriptor tables throws, and a null tag throws
        /// NullReferenceException at the ToString call.
        /// </summary>
        public override DataObject GetChildObject(string ChildTagName)
        {
            switch (ChildTagName.ToString())
            {
                case DrugDescriptorDosisObject.XMLTAG_ENTITY:
                    return new DrugDescriptorDosisObject();
                case DrugDescriptorIndicationObject.XMLTAG_ENTITY:
                    return new DrugDescriptorIndicationObject();
                
                default:
                    throw new System.Exception("invalid child object");
            }
        }
    }
}
