/*
 * Fills one list-view row for a relation's master, looked up by the MasterId on the item's Tag and
 * tried in turn as a group, a class and an institution. The first lookup that returns any rows
 * supplies a kind label, a name, a type text and a healthcare person name, and populateData places
 * these under the format's columns by lowercased header text. If no lookup matches, every known
 * column shows "?". The group and institution type keyword lists are fetched in the constructor
 * and used for every row.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Relation.UI.ManageRelation
{
	/// <summary>
	/// Beskriver, hvordan en entityrelationcontainer visning skal se ud
	/// i et listeview.
	/// </summary>
	public class EntityRelationGroupingViewFormat : ListViewFormat
	{
		/// <summary>
		/// Fetched once in the constructor and used to turn a group's or institution's numeric type
		/// into its display text.
		/// </summary>
		Keyword groupTypes;
		Keyword institutionTypes;

		public EntityRelationGroupingViewFormat()
		{
			groupTypes = DataManagerFactory.keywordManager.GetKeyword("groupType");
			institutionTypes = DataManagerFactory.keywordManager.GetKeyword("institutionType");
		}

		/// <summary>
		/// Returns an empty string for a null id or when no person has that id, so the column never
		/// receives null.
		/// </summary>
		private string getHealthCarePersonName(int? healthCarePerson)
		{
			string healthCarePersonName = "";
			if (healthCarePerson != null)
			{
				PersonObject person = DataManagerFactory.personDataManager.GetObjectByID(healthCarePerson.Value.ToString()) as PersonObject;
				if (person != null)
					healthCarePersonName = person.Name;
			}
			return healthCarePersonName;
		}

		/// <summary>
		/// Populerer det omgivende <see cref="CleverListViewItem"/>
		/// med information fra DL.EntityRelationContainer.
		/// </summary>
		/// <param name="CLVI"></param>
        public override void Populate(CleverListViewItem CLVI)
        {
            EntityRelationObject entityRelationContainer = (EntityRelationObject)CLVI.Tag;

            // Order matters: group, then class, then institution; the first non-empty result
            // returns at once, so an id present in several tables is shown as a group.
            var result = DataManagerFactory.groupDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("groupId", entityRelationContainer.MasterId));

            if (result.Count != 0)
            {
                // Only the first object of the result is used, even if the filter returned
                // several.
                GroupObject group = (GroupObject)result.First;
                populateData(CLVI, "Gruppe", group.Name, this.groupTypes.GetItemText(group.GroupType.ToString()), getHealthCarePersonName(group.HealthcarePerson1));
                return;
            }

            result = DataManagerFactory.classDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("classId", entityRelationContainer.MasterId));
            if (result.Count != 0)
            {
                ClassObject classObject = (ClassObject)result.First;
                // For a class the name column shows the school and the type column shows the class
                // identifier, not a keyword text.
                populateData(CLVI, "Klasse", classObject.School, classObject.ClassIdentifier, getHealthCarePersonName(classObject.HealthcarePerson1));
                return;
            }

            result = DataManagerFactory.institutionDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("institutionId", entityRelationContainer.MasterId));
            if (result.Count != 0)
            {
                InstitutionObject institution = (InstitutionObject)result.First;
                populateData(CLVI, "Institution", institution.Name, institutionTypes.GetItemText(institution.InstitutionType.ToString()), getHealthCarePersonName(institution.HealthcarePerson1));
                return;
            }

            // No master found in any of the three lookups: every column that has a known header
            // shows "?".
            populateData(CLVI, "?", "?", "?", "?");
        }

        private void populateData(CleverListViewItem CLVI, string id, string name, string type, string healthCarePerson)
        {
            // Byg en liste over kolonneoverskrifterne og data.
            List<string> colHeaders = new List<string>();
            // colHeaders receives the shown values and columnData the same values as sort keys;
            // both are passed to CLVI.Populate in that order, one entry per header.
            List<object> columnData = new List<object>();
            foreach (ColumnHeader columnHeader in this.ColumnHeaders)
            {
                switch (columnHeader.Text.ToLower())
                {
                    case "id":
                        colHeaders.Add(id);
                        columnData.Add(id);
                        break;
                    case "navn":
                        colHeaders.Add(name);
                        columnData.Add(name);
                        break;
                    case "type":
                        colHeaders.Add(type);
                        columnData.Add(type);
                        break;
                    case "fagperson":
                        colHeaders.Add(healthCarePerson);
                        columnData.Add(healthCarePerson);
                        break;
                    // Unknown headers still get "?" in both lists so later values stay under their
                    // own columns.
                    default:
                        colHeaders.Add("?");
                        columnData.Add("?");
                        break;
                }
            }

            CLVI.Populate(colHeaders, columnData);
        }
	}
}
