/*
 * Fills one list row per child for a parent's list of children. The row's tag holds the child, and
 * each column header's text, compared in lower case, selects the value for that cell. Display and
 * sort values are collected in column order, so the cells line up with the headers, and are then
 * handed to the row in one call. The relation type comes from the parent passed to the
 * constructor. School, institution and status are looked up through the shared data managers and
 * keyword lists each time a row is filled. Rows for children marked deceased in either status
 * field get a different text colour.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Institution.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Parent.UI.ManageChildren
{
	public class ManageChildrenViewFormat : ListViewFormat
	{
		/// <summary>
		/// Parent whose Children relations supply the relation type column; it is set once, in the
		/// constructor.
		/// </summary>
		private ParentObject _parent;

        public ManageChildrenViewFormat(ParentObject parent)
		{
            _parent = parent;
		}

		public override void Populate(CleverListViewItem CLVI)
		{
			// The tag must hold a ChildObject; any other object makes this cast throw.
			ChildObject objChild = (ChildObject)CLVI.Tag;
			List<string> displayValues = new List<string>();
			List<object> sortValues = new List<object>();
			// Each header adds exactly one value to both lists, with "?" for unrecognised headers,
			// so both lists always have as many entries as there are columns.
			foreach (ColumnHeader column in base.ColumnHeaders)
			{
				switch (column.Text.ToLower())
				{
					case "cpr-nr.":
                        displayValues.Add(Formatter.MassageCPRString(objChild.Cpr));
                        sortValues.Add(Formatter.MassageCPRString(objChild.Cpr));
						continue;
					case "fornavn":
						displayValues.Add(objChild.FirstName);
						sortValues.Add(objChild.FirstName);
						continue;
					case "efternavn":
						displayValues.Add(objChild.LastName);
						sortValues.Add(objChild.LastName);
						continue;
                    case "telefon":
                        displayValues.Add(objChild.PrimaryPhone);
                        sortValues.Add(objChild.PrimaryPhone);
                        continue;
					case "type":
                        string strParentType = "";
                        // The first relation whose ChildId matches decides the text; with no match
                        // the cell stays empty.
                        foreach(ParentChildRelationObject pcrl in _parent.Children)
                        {
                            if (pcrl.ChildId == objChild.ChildId)
                            {
                                strParentType = DataManagerFactory.keywordManager.GetKeyword("relationType").GetItemText(pcrl.ParentType.ToString());
                                break;
                            }
                        }
                        displayValues.Add(strParentType);
                        sortValues.Add(strParentType);
						continue;
					case "skole":
                        string strClass = getSchoolName(objChild);
                        displayValues.Add(strClass);
                        sortValues.Add(strClass);
						continue;
					case "institution":
                        string strInst = getInstitutionName(objChild);
                        displayValues.Add(strInst);
                        sortValues.Add(strInst);
						continue;
                    case "status":
                        string strStatus = getCategoryText(objChild.Status);
                        displayValues.Add(strStatus);
                        sortValues.Add(strStatus);
                        continue;
					default:
						displayValues.Add("?");
						sortValues.Add("?");
						continue;
				}
			}

            // A deceased mark in either the primary or the secondary status is enough to recolour
            // the row.
            if ((objChild.Status.HasValue && objChild.Status.Value == (int)PatientStatus.Deceased) || (objChild.StatusSecondary.HasValue && objChild.StatusSecondary.Value == (int)PatientStatus.Deceased))
            {
                CLVI.ForeColor = Colors.SundMarineBlue;
            }
            CLVI.Populate(displayValues, sortValues);
		}

        #region data

        /// <summary>
        /// Searches relations where this child is the slave and a class is the master, and uses the
        /// first one whose class loads. For example, level 3 and branch B give the school, a space,
        /// then 3B. It returns an empty string when no class is found.
        /// </summary>
        public string getSchoolName(ChildObject _objChild)
        {
            DataFilterList listFilters = new DataFilterList();
            listFilters.Add(new SingleFieldFilter("slaveId", _objChild.ChildId));
            listFilters.Add(new SingleFieldFilter("masterType", EntityType.Class));

            ArrayList arl = DataManagerFactory.entityRelationDataManager.GetDataList(listFilters).ToArrayList();

            string strOut = "";
            foreach (EntityRelationObject eo in arl)
            {
                ClassObject co = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(eo.MasterId.ToString());
                if (co != null)
                {
                    strOut = co.School + " " + co.ClassLevel + co.ClassBranch;
                    break;
                }
            }

            return strOut;
        }


        /// <summary>
        /// Only the first matching relation is read, since every path leaves the loop after it. A
        /// missing institution gives an empty string, and a missing institutionType keyword gives
        /// the name alone. Otherwise the result is the name, " - ", then the type text.
        /// </summary>
        public string getInstitutionName(ChildObject _objChild)
        {
            DataFilterList listFilters = new DataFilterList();
            listFilters.Add(new SingleFieldFilter("slaveId", _objChild.ChildId));
            listFilters.Add(new SingleFieldFilter("masterType", EntityType.Institution));

            ArrayList arl = DataManagerFactory.entityRelationDataManager.GetDataList(listFilters).ToArrayList();

            string strOut = "";
            foreach (EntityRelationObject eo in arl)
            {
                InstitutionObject io = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(eo.MasterId.ToString());
                if (io == null) break;
                strOut = io.Name;

                // institution type
                PrireRel.General.Keyword k = DataManagerFactory.keywordManager.GetKeyword("institutionType");
                if (k == null) break;
                strOut += " - " + k.GetItemText(io.InstitutionType + "");
                break;
            }

            return strOut;
        }

        #endregion


        /// <summary>
        /// Compares the status number, as a string, with the values of the patientStatus keyword
        /// items, skipping items that have no value. A null status gives an empty string, and a
        /// number with no matching item gives the fallback text.
        /// </summary>
        private string getCategoryText(int? category)
        {
            if (category == null) return "";

            foreach (KeywordItem ki in DataManagerFactory.keywordManager.GetKeyword("patientStatus").Items)
            {
                if (ki.Value == null) continue;
                if (ki.Value == category.Value.ToString())
                {
                    return ki.Text;
                }
            }

            return "(Ukendt status)";
        }
    }
}
