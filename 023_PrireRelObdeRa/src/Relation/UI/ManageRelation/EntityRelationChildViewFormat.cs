/*
 * Fills one list-view row for a relation whose slave is a child or a parent, reading the relation
 * object from the item's Tag. Populate loads the master class (when the master is a class) and
 * then the child or parent slave through DataManagerFactory. It then walks the format's column
 * headers in order, matching each lowercased header text to a display value and a sort key. The
 * two lists grow in step, one entry per header, so values line up with columns, and they are
 * handed to CLVI.Populate together. After that, the address cell of a record with address
 * protection is recoloured, and missing healthcare persons are reported through the static logger.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Text;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using System.Windows.Forms;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Relation.UI.ManageRelation
{
	/// <summary>
	/// Beskriver, hvordan en entityrelationcontainer visning skal se ud
	/// i et listeview.
	/// </summary>
    public class EntityRelationChildViewFormat : ListViewFormat
	{
        /// <summary>
        /// Header texts matched against the lowercased ColumnHeader.Text in the switch, so they
        /// must stay lowercase or the case never matches.
        /// </summary>
        private const string CONST_COLUMNHEADERLABEL_CLASSLEVEL = "klassetrin";
        private const string CONST_COLUMNHEADERLABEL_TRACK = "spor";
        private const string CONST_COLUMNHEADERLABEL_LATESTACTIVITY = "seneste aftale";
        private const string CONST_COLUMNHEADERLABEL_GENERAL_CONSENT = "generel samtykke";

        public EntityRelationChildViewFormat()
		{
		}

		/// <summary>
		/// Populerer det omgivende <see cref="CleverListViewItem"/>
		/// med information fra DL.EntityRelationContainer.
		/// </summary>
		/// <param name="CLVI"></param>
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must already hold an EntityRelationObject; any other object there
            // makes this cast throw before anything is shown.
            EntityRelationObject entityRelationContainer = (EntityRelationObject)CLVI.Tag;
            ChildObject child = null;
            ParentObject parent = null;
            ClassObject classobject = null;

            // Byg en liste over kolonneoverskrifterne.
            List<string> colHeaders = new List<string>();
            foreach (ColumnHeader header in this.ColumnHeaders)
            {
                colHeaders.Add(header.Text.ToLower());
            }

            // Only a class master is loaded; for any other master type classobject stays null,
            // which later leaves the class-level column empty.
            if (entityRelationContainer.MasterType == EntityType.Class)
            {
                // get the master object
                classobject = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(entityRelationContainer.MasterId.ToString());
            }

            // Hent Barn.
            if (entityRelationContainer.SlaveType == EntityType.Child)
            {
                // Lookup is by the id as a string; if no child has that id the result is null,
                // which the check after the branches turns into an exception.
                child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(entityRelationContainer.SlaveId.ToString());
            }
                // Hent Person.
            else if (entityRelationContainer.SlaveType == EntityType.Parent)
            {
                parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(entityRelationContainer.SlaveId.ToString());
            }
            else
            {
                // Any slave type other than Child or Parent stops this row with an exception
                // instead of showing a partial row.
                throw new ApplicationException("Only children, parent and class objects are supported in this list. Object found was : " + entityRelationContainer.SlaveType);
            }

            // Past this check exactly one of child and parent is set, and every later else branch
            // relies on parent being non-null whenever child is null.
            if (child == null && parent == null)
            {
                throw new ApplicationException(string.Format("Der er opstået en fejl, et barn eller relation med id {0} er tilknyttet gruppen med id {1}, men barnet eller relationen findes ikke i systemet.", entityRelationContainer.SlaveId, entityRelationContainer.MasterId));
            }

            // columnData holds the shown text and sortData the value used for sorting; every case
            // adds exactly one entry to each, so entry i in both belongs to header i.
            var columnData = new List<string>();
            var sortData = new List<object>();

            // Records which column shows the address so that cell can be recoloured after
            // population; stays null when the format has no address column.
            int? addressColIndex = null;

            // Løb alle ColumnHeaders igennem og populer.
            int index = 0;
            foreach (ColumnHeader columnHeader in this.ColumnHeaders)
            {
                // Lowercasing makes header matching case-insensitive, so a header written
                // "Fornavn" still hits the "fornavn" case.
                string columnHeaderText = columnHeader.Text.ToLower();

                switch (columnHeaderText)
                {
                    // Both header spellings show the formatted CPR text but sort on the birth
                    // date, so the column orders by date rather than by the digit string.
                    case "cpr-nr.":
                    case "cpr-nr./id":
                        if (child != null)
                        {
                            columnData.Add(
                               Formatter.MassageCPRString(child.Cpr));
                            sortData.Add(child.birthDate);
                        }
                        else
                        {
                            columnData.Add(Formatter.MassageCPRString(parent.Cpr));
                            sortData.Add(parent.BirthDate);
                        }

                        break;
                    case "fornavn":
                        if (child != null)
                        {
                            columnData.Add(child.FirstName);
                            sortData.Add(child.FirstName);
                        }
                        else
                        {
                            columnData.Add(parent.FirstName);
                            sortData.Add(parent.FirstName);
                        }

                        break;
                    case "efternavn":
                        if (child != null)
                        {
                            columnData.Add(child.LastName);
                            sortData.Add(child.LastName);
                        }
                        else
                        {
                            columnData.Add(parent.LastName);
                            sortData.Add(parent.LastName);
                        }
                        break;
                    case "adresse":
                        // index has advanced once for every earlier header, including unmatched
                        // ones, so it equals this column's position in columnData and in the
                        // sub-items.
                        addressColIndex = index;
                        if (child != null)
                        {
                            columnData.Add(child.primaryAddress);
                            sortData.Add(child.primaryAddress);
                        }
                        else
                        {
                            columnData.Add(parent.Address);
                            sortData.Add(parent.Address);
                        }
                        break;
                    case "telefon":
                        if (child != null)
                        {
                            columnData.Add(child.PrimaryPhone);
                            sortData.Add(child.PrimaryPhone);
                        }
                        else
                        {
                            columnData.Add(parent.Phone);
                            sortData.Add(parent.Phone);
                        }
                        break;
                    // Child-only column: for a parent the row still gets empty entries so later
                    // columns keep their position.
                    case "barnets navn":
                        if (child != null)
                        {
                            columnData.Add(child.FirstName + " " + child.LastName);
                            sortData.Add(child.FirstName + " " + child.LastName);
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add("");
                        }
                        break;
                    case "navn":
                        if (child != null)
                        {
                            columnData.Add(child.FirstName + " " + child.LastName);
                            sortData.Add(child.FirstName + " " + child.LastName);
                        }
                        else
                        {
                            columnData.Add(parent.FirstName + " " + parent.LastName);
                            sortData.Add(parent.FirstName + " " + parent.LastName);
                        }
                        break;
                    case "kaldenavn":
                        if (child != null)
                        {
                            columnData.Add(child.calledName);
                            sortData.Add(child.calledName);
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add("");
                        }
                        break;
                    case "e-mail":
                        if (child != null)
                        {
                            columnData.Add(child.PrimaryEmail);
                            sortData.Add(child.PrimaryEmail);
                        }
                        else
                        {
                            columnData.Add(parent.Email);
                            sortData.Add(parent.Email);
                        }
                        break;
                    case "mors navn":
                        if (child != null)
                        {
                            // The mother's name is looked up per row by the child's id through
                            // RelationHelper, and the same text serves as the sort key.
                            var motherName = RelationHelper.MothersName(child.ChildId);
                            columnData.Add(motherName);
                            sortData.Add(motherName);
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add("");
                        }
                        break;
                    case "fars navn":
                        if (child != null)
                        {
                            var fatherName = RelationHelper.FathersName(child.ChildId);
                            columnData.Add(fatherName);
                            sortData.Add(fatherName);
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add("");
                        }
                        break;
                    // Child and parent find the healthcare person differently: the child through a
                    // list filtered on one field, the parent through a direct lookup by id. In
                    // both cases a person that is not found leaves the name empty and logs a
                    // warning, so the row still gets its entry.
                    case "fagperson":
                        if (child != null)
                        {
                            string healthcarePersonName = "";

                            if (child.HealthcarePerson != null)
                            {
                                // The person list is filtered on the "dentistId" field with the
                                // child's HealthcarePerson id; the name is used only if that id is
                                // also a key in the returned list.
                                var dentists = DataManagerFactory.personDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("dentistId", child.HealthcarePerson.ToString()));
                                if (dentists.ContainsDataObjectWithKey(child.HealthcarePerson.Value.ToString()))
                                {
                                    healthcarePersonName = ((PersonObject)dentists.GetDataObjectByKey(child.HealthcarePerson.Value.ToString())).Name;
                                }
                                else
                                {
                                    log.Warn("healtcare person for child not found in system. the name can not be shown. healtcareperson id = " + child.HealthcarePerson.Value);
                                }
                            }

                            columnData.Add(healthcarePersonName);
                            sortData.Add(healthcarePersonName);
                        }
                        else
                        {
                            string healthcarePersonName = "";

                            if (parent.HealthcarePerson != null)
                            {
                                // A null result means no person with this id exists; the name then
                                // stays empty and a warning is logged.
                                var dentist = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(parent.HealthcarePerson.Value.ToString());
                                if (dentist != null)
                                    healthcarePersonName = dentist.Name;
                                else
                                    log.Warn("healthcare person for parent not found in system. the name can not be shown. healtcareperson id = " + parent.HealthcarePerson.Value);
                            }

                            columnData.Add(healthcarePersonName);
                            sortData.Add(healthcarePersonName);
                        }
                        break;
                    // The case body is wrapped in braces so it can declare locals; the break
                    // inside the null check leaves the switch after both lists have already
                    // received their entry.
                    case CONST_COLUMNHEADERLABEL_CLASSLEVEL:
                        {
                            //Hvis relationen ikke er til en klasse eller et barn uden klasse så bliver der ikke sat noget klassetrin
                            if (classobject == null)
                            {
                                columnData.Add("");
                                sortData.Add("");
                                // Leaves the switch early with an empty entry added, so the row
                                // keeps one value per column even without a class.
                                break;
                            }

                            string childClass = "";

                            //Hvis det er et barn så har vi brug for at finde om det er i en SKOLE-CPR klasse.
                            if (child != null)
                            {
                                // The result is null when the child has no details record.
                                var childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(child.ChildId.ToString());
                                // The details record supplies the child's own class text, used
                                // below only when the class object's level is -10; a value of
                                // "-10" in the details is shown as empty.
                                if (childDetails != null && childDetails.SchoolClass != null)
                                {
                                    childClass = childDetails.SchoolClass;
                                    // Der skal vises en tom string i klassetrinnet, hvis det er et cpr<->sundundersøgelse barn
                                    if (childClass == "-10")
                                        childClass = "";
                                }
                            }
                            // The class object's level wins unless it equals -10, in which case
                            // the child's class text (possibly empty) is used. Example: ClassLevel
                            // 3 gives "3"; ClassLevel -10 with SchoolClass "2A" gives "2A";
                            // ClassLevel -10 for a parent gives "".
                            var classlevel = classobject.ClassLevel != -10 && classobject.ClassLevel.ToString() != null ? classobject.ClassLevel.ToString() : childClass;
                            columnData.Add(classlevel);
                            sortData.Add(classlevel);
                            break;
                        }
                    case CONST_COLUMNHEADERLABEL_LATESTACTIVITY:
                        if (child != null)
                        {
                            if (child.LastVisit.HasValue)
                            {
                                // Shown as day-month-year with hours and minutes, but sorted on
                                // the DateTime itself so the order is chronological, not textual.
                                columnData.Add(child.LastVisit.Value.ToString("dd-MM-yyyy HH:mm"));
                                sortData.Add(child.LastVisit.Value);
                            }
                            else
                            {
                                columnData.Add("");
                                // DateTime.MinValue keeps the sort key a DateTime like the rows
                                // that have a visit, and places rows without one before all dated
                                // rows in ascending order.
                                sortData.Add(DateTime.MinValue);
                            }
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add(DateTime.MinValue);
                        }
                        break;
                    case "type":
                        if (child != null)
                        {
                            columnData.Add("Barn");
                            sortData.Add("Barn");
                        }
                        else
                        {
                            // Collects the distinct ParentType values over all of the parent's
                            // children, in the order they are first met, so a parent with two
                            // children of the same kind lists that type once.
                            var relations = new List<ParentType>();
                            foreach (var relation in parent.Children)
                            {
                                if (!relations.Contains(relation.ParentType))
                                {
                                    relations.Add(relation.ParentType);
                                }
                            }
                            var thisRelation = new StringBuilder();
                            foreach (var relation in relations)
                            {
                                // The enum's integer value is the item key into the "relationType"
                                // keyword list; texts are joined with commas and no spaces, e.g.
                                // two distinct types give "text1,text2".
                                int itemId = (int)relation;
                                if (thisRelation.Length > 0)
                                {
                                    thisRelation.Append(",");
                                }

                                thisRelation.Append(DataManagerFactory.keywordManager
                                    .GetKeyword("relationType")
                                    .GetItemText(itemId.ToString()));
                            }
                            columnData.Add(thisRelation.ToString());
                            sortData.Add(thisRelation.ToString());
                        }
                        break;
                    case CONST_COLUMNHEADERLABEL_GENERAL_CONSENT:

                        // Only a child can show consent; a parent row, or a child without general
                        // consent, gets empty entries.
                        if (child != null && child.HasGeneralConsent)
                        {
                            columnData.Add("Ja");
                            sortData.Add("Ja");
                        }
                        else
                        {
                            columnData.Add("");
                            sortData.Add("");
                        }
                        break;
                    default:
                        // Unknown headers still get a "?" entry so the following values do not
                        // slide into the wrong columns.
                        columnData.Add("?");
                        sortData.Add("?");
                        break;
                }

                // Advanced once per header, whichever case ran, so addressColIndex always matches
                // the column position.
                index++;
            }

            // Indsæt i listviewet.
            CLVI.Populate(columnData, sortData);

            // If this person has adressProtection make the address gray
            if (addressColIndex != null)
            {
                // Protection on either the child or the parent triggers the recolouring; without
                // an address column nothing is changed.
                if ((child != null && child.AddressProtection) ||
                    (parent != null && parent.AddressProtection))
                {
                    // With this off each sub-item uses its own style, so the item's colours and
                    // font are copied onto every sub-item first to keep the other cells looking as
                    // the item does.
                    CLVI.UseItemStyleForSubItems = false;
                    foreach (ListViewItem.ListViewSubItem subItems in CLVI.SubItems)
                    {
                        subItems.BackColor = CLVI.BackColor;
                        subItems.ForeColor = CLVI.ForeColor;
                        subItems.Font = CLVI.Font;
                    }
                    // Only the address cell gets the orange fore colour, picked by the position
                    // recorded in the loop.
                    CLVI.SubItems[(int)addressColIndex].ForeColor = Colors.SundOrange;
                }
            }
        }

        /// <summary>
        /// Logger named after the declaring type; used for warnings when a healthcare person cannot
        /// be found.
        /// </summary>
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
