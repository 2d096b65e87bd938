/*
 * Fills one CleverListView row for either a ParentObject or a ChildObject. For each column it
 * builds a display text, a sort value and a style, chosen by the column's lowercase header text.
 * The child id given at construction selects, among a parent's relations, the one to the managed
 * child for the type and custody columns. Child rows look up school and institution through entity
 * relations, and both kinds of row resolve status text from the "patientStatus" keyword. Every one
 * of these lookups calls a data manager while the row is populated.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;


namespace PrireRel.ObdeRa.Child.UI.ManageRelations
{
    public class ManageRelationsViewFormat : PrireRel.Controls.ListViewFormat
    {
        /// <summary>
        /// Only parent relations whose ChildId equals this value are read for the type and custody
        /// columns.
        /// </summary>
        private int _childId;

        public ManageRelationsViewFormat(int childId)
        {
            this._childId = childId;
        }

        /// <summary>
        /// Finds entity relations with this child as slave and a Class as master. It formats each
        /// class found as school, a space, then level and branch joined; school "S", level 3 and
        /// branch "b" give "S 3b". Each match overwrites the previous one, so the last returned
        /// wins. With no relation, or no class found by id, the result is empty.
        /// </summary>
        public string getSchoolName(ChildObject _objChild)
        {
            DataFilterList dataFilter = new PrireRel.Data.DataFilterList();
            dataFilter.Add(new SingleFieldFilter("slaveId", _objChild.ChildId));
            dataFilter.Add(new SingleFieldFilter("masterType", EntityType.Class));
            List<PrireRel.ObdeRa.Relation.DL.EntityRelationObject> entityRels = Data.DataManagerFactory.entityRelationDataManager.GetDataList(dataFilter).ToArrayList().Cast<PrireRel.ObdeRa.Relation.DL.EntityRelationObject>().ToList();
            string classname = "";

            foreach (PrireRel.ObdeRa.Relation.DL.EntityRelationObject entityrel in entityRels)
            {
                ClassObject schoolClass = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(entityrel.MasterId.ToString());
                if (schoolClass != null)
                {
                    classname = schoolClass.School + " " + schoolClass.ClassLevel + schoolClass.ClassBranch;
                }
            }
            return classname;
        }

        /// <summary>
        /// Same lookup for Institution masters. The result is the institution name, plus " - " and
        /// the "institutionType" keyword text of its InstitutionType when that keyword exists. The
        /// last match wins, and no match gives an empty string.
        /// </summary>
        public string getInstitutionName(ChildObject _objChild)
        {
            DataFilterList dataFilter = new PrireRel.Data.DataFilterList();
            dataFilter.Add(new SingleFieldFilter("slaveId", _objChild.ChildId));
            dataFilter.Add(new SingleFieldFilter("masterType", EntityType.Institution));
            List<PrireRel.ObdeRa.Relation.DL.EntityRelationObject> entityRels = Data.DataManagerFactory.entityRelationDataManager.GetDataList(dataFilter).ToArrayList().Cast<PrireRel.ObdeRa.Relation.DL.EntityRelationObject>().ToList();
            string institutionname = "";

            foreach (PrireRel.ObdeRa.Relation.DL.EntityRelationObject entityrel in entityRels)
            {
                InstitutionObject institution = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(entityrel.MasterId.ToString());
                if (institution != null)
                {
                    institutionname = institution.Name;
                    Keyword keyword = DataManagerFactory.keywordManager.GetKeyword("institutionType");
                    if (keyword != null)
                    {
                        institutionname = institutionname + " - " + keyword.GetItemText(institution.InstitutionType.ToString());
                    }
                }
            }
            return institutionname;
        }

        /// <summary>
        /// Every case adds one entry to each of the three lists, keeping them aligned with the
        /// column order; unknown headers show "?". Tags are matched by exact type, so a subclass of
        /// either type falls through both branches and the row is populated with empty lists.
        /// </summary>
        public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
        {
            List<string> displayTxts = new List<string>();
            List<object> sortingValues = new List<object>();
            List<SubItemStyle> styles = new List<SubItemStyle>();

            // Built from Colors.SundOrange and the row's back color; applied only to the address
            // cell when AddressProtection is set.
            SubItemStyle addressProtectionColorStyle = new SubItemStyle(Colors.SundOrange, CLVI.BackColor);
            if (CLVI.Tag.GetType().Equals(typeof(PrireRel.ObdeRa.Parent.DL.ParentObject)))
            {
                ParentObject parent = (ParentObject)CLVI.Tag;
                foreach (ColumnHeader ch in base.ColumnHeaders)
                {
                    // Null leaves the cell with its default style.
                    SubItemStyle subItemStyle = null;
                    switch (ch.Text.ToLower())
                    {
                        case "cpr-nr.":
                            displayTxts.Add(PrireRel.Framework.Formatter.MassageCPRString(parent.Cpr));
                            sortingValues.Add(PrireRel.Framework.Formatter.MassageCPRString(parent.Cpr));
                            break;
                        case "type":
                            // Text of the "relationType" keyword for the numeric ParentType of the
                            // relation to _childId; empty when the parent has no such relation.
                            string relationType = "";
                            foreach (ParentChildRelationObject relation in parent.Children)
                            {
                                if (relation.ChildId == this._childId)
                                {
                                    relationType = Data.DataManagerFactory.keywordManager.GetKeyword("relationType").GetItemText(((int)relation.ParentType).ToString());
                                    break;
                                }
                            }
                            displayTxts.Add(relationType);
                            sortingValues.Add(relationType);
                            break;
                        case "fornavn":
                            displayTxts.Add(parent.FirstName);
                            sortingValues.Add(parent.FirstName);
                            break;
                        case "efternavn":
                            displayTxts.Add(parent.LastName);
                            sortingValues.Add(parent.LastName);
                            break;
                        case "telefon":
                            displayTxts.Add(parent.Phone);
                            sortingValues.Add(parent.Phone);
                            break;
                        case "arbejdstelefon":
                            displayTxts.Add(parent.WorkPhone);
                            sortingValues.Add(parent.WorkPhone);
                            break;
                        // School and institution do not apply to parent rows; the empty entries
                        // keep the lists aligned.
                        case "skole":
                            displayTxts.Add("");
                            sortingValues.Add("");
                            break;
                        case "institution":
                            displayTxts.Add("");
                            sortingValues.Add("");
                            break;
                        case "status":
                            string categoryText = this.getCategoryText(parent.Category);
                            displayTxts.Add(categoryText);
                            sortingValues.Add(categoryText);
                            break;
                        case "adresse":
                            string parentAddressString = getAddressString(parent);
                            displayTxts.Add(parentAddressString);
                            sortingValues.Add(parentAddressString);
                            if (parent.AddressProtection)
                            {
                                subItemStyle = addressProtectionColorStyle;
                            }
                            break;
                        case "forældremyndighed":
                            // "Ja" or "Nej" from the relation's Custody; empty when there is no
                            // relation to this child or Custody has no value.
                            string custodyString = "";
                            foreach (ParentChildRelationObject relation in parent.Children)
                            {
                                if (relation.ChildId == this._childId)
                                {
                                    if (!relation.Custody.HasValue) break;
                                    custodyString = relation.Custody.Value ? "Ja" : "Nej";
                                    break;
                                }
                            }
                            displayTxts.Add(custodyString);
                            sortingValues.Add(custodyString);
                            break;
                        default:
                            displayTxts.Add("?");
                            sortingValues.Add("?");
                            break;
                    }
                    styles.Add(subItemStyle);
                }
                // Category 8 colors the whole row SundMarineBlue; for child rows, either status
                // field equal to 8 does the same.
                if (parent.Category == 8)
                {
                    CLVI.ForeColor = Colors.SundMarineBlue;
                }
            }
            else if (CLVI.Tag.GetType().Equals(typeof(ChildObject)))
            {
                // its a child
                ChildObject child = (ChildObject)CLVI.Tag;

                foreach (ColumnHeader ch in base.ColumnHeaders)
                {
                    SubItemStyle subItemStyle = null;
                    switch (ch.Text.ToLower())
                    {
                        case "cpr-nr.":
                            displayTxts.Add(PrireRel.Framework.Formatter.MassageCPRString(child.Cpr));
                            sortingValues.Add(PrireRel.Framework.Formatter.MassageCPRString(child.Cpr));
                            break;
                        case "type":
                            // Every child row shows the fixed type text "Søskende".
                            displayTxts.Add("Søskende");
                            sortingValues.Add("Søskende");
                            break;
                        case "fornavn":
                            displayTxts.Add(child.FirstName);
                            sortingValues.Add(child.FirstName);
                            break;
                        case "efternavn":
                            displayTxts.Add(child.LastName);
                            sortingValues.Add(child.LastName);
                            break;
                        case "telefon":
                            displayTxts.Add(child.PrimaryPhone);
                            sortingValues.Add(child.PrimaryPhone);
                            break;
                        case "arbejdstelefon":
                            displayTxts.Add("");
                            sortingValues.Add("");
                            break;
                        case "skole":
                            string SchoolStr = this.getSchoolName(child);
                            displayTxts.Add(SchoolStr);
                            sortingValues.Add(SchoolStr);
                            break;
                        case "institution":
                            string InstitutionStr = getInstitutionName(child);
                            displayTxts.Add(InstitutionStr);
                            sortingValues.Add(InstitutionStr);
                            break;
                        case "status":
                            // Only Status feeds this column; StatusSecondary affects just the row
                            // color below.
                            string categoryText = this.getCategoryText(child.Status);
                            displayTxts.Add(categoryText);
                            sortingValues.Add(categoryText);
                            break;
                        case "adresse":
                            string childAddressString = getAddressString(child);
                            displayTxts.Add(childAddressString);
                            sortingValues.Add(childAddressString);
                            if (child.AddressProtection)
                            {
                                subItemStyle = addressProtectionColorStyle;
                            }
                            break;
                        case "forældremyndighed":
                            displayTxts.Add("");
                            sortingValues.Add("");
                            break;
                        default:
                            displayTxts.Add("?");
                            sortingValues.Add("?");
                            break;
                    }
                    styles.Add(subItemStyle);
                }

                if (child.Status == 8 || child.StatusSecondary == 8)
                {
                    CLVI.ForeColor = Colors.SundMarineBlue;
                }
            }
            CLVI.Populate(displayTxts, sortingValues, styles);
        }

        /// <summary>
        /// Null gives an empty string, and any value goes to the int overload.
        /// </summary>
        private string getCategoryText(NullableTypes.NullableInt32 category)
        {
            if (category.IsNull)
            {
                return "";
            }
            else
            {
                return this.getCategoryText(category.Value);
            }
        }

        /// <summary>
        /// Like the NullableInt32 form, null means no status text at all rather than "(Ukendt
        /// status)".
        /// </summary>
        private string getCategoryText(int? category)
        {
            if (!category.HasValue)
            {
                return "";
            }
            else
            {
                return this.getCategoryText(category.Value);
            }
        }

        /// <summary>
        /// Searches the "patientStatus" keyword items for one whose Value equals the number's text,
        /// so 3 matches Value "3". Items with a null Value are skipped, and no match returns
        /// "(Ukendt status)".
        /// </summary>
        private string getCategoryText(int category)
        {
            foreach (PrireRel.General.KeywordItem item in Data.DataManagerFactory.keywordManager.GetKeyword("patientStatus").Items)
            {
                if (item.Value != null && item.Value == category.ToString())
                {
                    return item.Text;
                }
            }
            return "(Ukendt status)";
        }

        /// <summary>
        /// Joins address and zip with ", ", dropping blank parts: "A" and 100 give "A, 100", no zip
        /// gives "A", and both blank give "".
        /// </summary>
        private string getAddressString(ParentObject p)
        {
            string[] addressStrings = { p.PersonAddress, p.PersonZip.HasValue ? p.PersonZip.Value.ToString() : "" };
            string addressString = string.Join(", ", addressStrings.Where(s => !string.IsNullOrWhiteSpace(s)));

            return addressString;
        }


        /// <summary>
        /// Same join for a child, from primaryAddress and primaryZipCode.
        /// </summary>
        private string getAddressString(ChildObject p)
        {
            string[] addressStrings = { p.primaryAddress, p.primaryZipCode.HasValue ? p.primaryZipCode.Value.ToString() : "" };
            string addressString = string.Join(", ", addressStrings.Where(s => !string.IsNullOrWhiteSpace(s)));

            return addressString;
        }
    }
}
