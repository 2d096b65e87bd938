/*
 * Builds a two-table DataSet for printing continuation items. The parameterless constructor only
 * defines the schema: a one-column otherInformationItem table for the print timestamp and a
 * continuationItem table for the entries. The array constructor chains to it first, then adds
 * exactly one timestamp row and one continuationItem row per item. For each item it looks up the
 * owning entity through the DataManagerFactory data managers to fill entityId and entityName.
 */
using System;
using System.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class ContinuationDataSet : DataSet
    {
        /// <summary>
        /// The second constructor finds both tables by these names through Tables.IndexOf, so the
        /// names here and there must stay in step.
        /// </summary>
        public ContinuationDataSet() : base("ContinuationDataSet")
        {
            DataTable oiTable = new DataTable("otherInformationItem");
            oiTable.Columns.Add("UdprintDato", typeof(DateTime));

            DataTable cTable = new DataTable("continuationItem");
            cTable.Columns.Add("entityId", typeof(String));
            cTable.Columns.Add("entityName", typeof(String));
            cTable.Columns.Add("OprettelsesDato", typeof(DateTime));
            cTable.Columns.Add("FagPerson", typeof(String));
            cTable.Columns.Add("FagKategori", typeof(String));
            cTable.Columns.Add("Type", typeof(String));
            cTable.Columns.Add("Status", typeof(String));
            cTable.Columns.Add("Notat", typeof(String));
            cTable.Columns.Add("NotatRichText", typeof(String));
            Tables.Add(oiTable);
            Tables.Add(cTable);
        }

        /// <summary>
        /// An empty array yields the timestamp row and no entries; a null array throws in the
        /// foreach after the timestamp row has already been added.
        /// </summary>
        public ContinuationDataSet(ContinuationItem[] contItems) : this()
        {
            DataTable oiTable = this.Tables[this.Tables.IndexOf("otherInformationItem")];
            DataTable cTable = this.Tables[this.Tables.IndexOf("continuationItem")];

            DataRow oiRow = oiTable.NewRow();
            // DateTime.Now is read once per DataSet, so every entry in one printout shares the
            // same print time.
            oiRow["UdprintDato"] = DateTime.Now;
            oiTable.Rows.Add(oiRow);

            foreach (ContinuationItem item in contItems)
            {
                DataRow cRow = cTable.NewRow();
                // The entity type picks which data manager resolves the id. Each lookup passes
                // EntityId as a string and casts the result, so the returned object must be of the
                // matching type and not null before its properties can be read.
                switch(item.getInstanceJeo().EntityType)
                        {
                        case EntityType.Child:
                                ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                                // Persons are identified by CPR, passed through
                                // Formatter.MassageCPRString before it is stored.
                                cRow["entityId"] = PrireRel.Framework.Formatter.MassageCPRString(child.Cpr);
                                cRow["entityName"] = child.PersonFullName;
                                break;
                        case EntityType.Parent:
                            ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                                cRow["entityId"] = PrireRel.Framework.Formatter.MassageCPRString(parent.Cpr);
                                cRow["entityName"] = parent.PersonFullName;
                                break;
                        case EntityType.Class:
                            ClassObject classO = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                                cRow["entityId"] = classO.ClassIdentifier;
                                // The name is built by concatenation: School "North", ClassLevel 3
                                // and ClassBranch "b" give "North 3b", with no separator between
                                // level and branch.
                                cRow["entityName"] = classO.School + " " + classO.ClassLevel + classO.ClassBranch;
                                break;
                        case EntityType.Group:
                            GroupObject group = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                                cRow["entityId"] = group.Identifier;
                                cRow["entityName"] = group.Name;
                                break;
                        case EntityType.Institution:
                            InstitutionObject inst = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(item.getInstanceJeo().EntityId.ToString());
                                cRow["entityId"] = inst.InstitutionCode;
                                cRow["entityName"] = inst.Name;
                                break;
                        default:
                                // Unlisted entity types get their raw id and a dash as the name,
                                // with no lookup.
                                cRow["entityId"] = item.getInstanceJeo().EntityId.ToString();
                                cRow["entityName"] = "-";
                                break;
                        }
                cRow["OprettelsesDato"] = item.Date;
                // A missing creator gives the literal "(ukendt)" instead of throwing on
                // Creator.Name.
                cRow["FagPerson"] = item.Creator==null ? "(ukendt)" : item.Creator.Name;
                cRow["FagKategori"] = item.ContinuationCategoryAsString;
                cRow["Type"] = item.ContinuationTypeAsString;
                // The status text comes from the diagnosis status class id on the instance, not
                // from a property of the item itself.
                cRow["Status"] = DiagnoseStatus.ResolveStatusText(item.getInstanceJeo().DiagnosisStatusClassId);
                cRow["Notat"] = item.Text;
                cRow["NotatRichText"] = item.RichText;
                cTable.Rows.Add(cRow);
            }
        }
    }
}
