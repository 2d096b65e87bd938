/*
 * Fills one row of the child search result list from the child stored in the row's Tag. For each
 * column header, in order, it matches the header's lowercased text to a child field and adds one
 * display string and one sort value. The person, local area and district lists are fetched once in
 * the constructor and reused as lookup tables that turn stored ids into names. Because every
 * header adds exactly one entry to each list, display text and sort value for column i share index
 * i when both lists go to the row.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Child.UI.FindChild
{
    /// <summary>
    /// This class takes care of the formatting of the SearchResult ListView
    /// </summary>
    public class ChildSearchResultViewFormat : ListViewFormat
    {
        #region private / protected fields and Properties

        /// <summary>
        /// Logger for the declaring type, used to warn when a child's local area or district id has
        /// no matching entry.
        /// </summary>
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger
            (System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Lookup tables fetched once at construction and reused for every row populated by this
        /// instance.
        /// </summary>
        private PrireRel.Data.DataList personDL;
        private PrireRel.Data.DataList localareas;
        private PrireRel.Data.DataList districts;

        #endregion
        #region Private Constants

        /// <summary>
        /// Matched against the header text after ToLower, so these labels must stay lowercase or
        /// the column falls through to the "?" default.
        /// </summary>
        private const string CONST_COLUMNHEADERLABEL_ZIP =
            "postnummer";

        private const string CONST_COLUMNHEADERLABEL_LATESTACTIVITY =
            "seneste aftale";

        #endregion
        #region constructor

        public ChildSearchResultViewFormat()
        {
            personDL =  DataManagerFactory.personDataManager.GetDataList();
            localareas = DataManagerFactory.localAreaDataManager.GetDataList();
            districts = DataManagerFactory.districtDataManager.GetDataList();
        }
        #endregion
        #region public methods

        /// <summary>
        /// The cast throws if the item's Tag is not a ChildObject; a row is filled by one pass over
        /// ColumnHeaders.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            ChildObject CO = (ChildObject)CLVI.Tag;
            List<string> ColumnText = new List<string>();
            List<object> SortData = new List<object>();
            string MassagedCPR;
            foreach (ColumnHeader ColHeader in ColumnHeaders)
            {
                // Lowercasing makes header matching case-insensitive as long as every case label
                // is written in lowercase.
                switch (ColHeader.Text.ToLower())
                {
                    case "cpr-nr.":
                        MassagedCPR = Formatter.MassageCPRString(CO.Cpr);
                        ColumnText.Add(MassagedCPR);
                        // The column shows the formatted CPR but sorts on what
                        // CprToDateNoExceptions returns for the raw CPR, so ordering does not
                        // follow the displayed digits.
                        SortData.Add(AgeCalculator.CprToDateNoExceptions(CO.Cpr));
                        break;
                    case "fornavn":
                        ColumnText.Add(CO.FirstName);
                        SortData.Add(CO.FirstName);
                        break;
                    case "efternavn":
                        ColumnText.Add(CO.LastName);
                        SortData.Add(CO.LastName);
                        break;
                    case "adresse":
                        ColumnText.Add(CO.primaryAddress);
                        SortData.Add(CO.primaryAddress);
                        break;
                    case "telefon":
                        ColumnText.Add(CO.PrimaryPhone);
                        SortData.Add(CO.PrimaryPhone);
                        break;
                    case "fagperson":
                    {
                        string HealthPerson = "";
                                                                        
                        // Stays empty when the child has no healthcare person or the id is not a
                        // key in the person list; the key is checked before fetching.
                        if (CO.HealthcarePerson.HasValue)
                        {                       
                            if (personDL.ContainsDataObjectWithKey(CO.HealthcarePerson.ToString()))
                            {
                                PersonObject po = (PersonObject) personDL.GetDataObjectByKey(CO.HealthcarePerson.ToString());
                                HealthPerson = po.Name;
                            }
                        }
                        ColumnText.Add(HealthPerson);
                        SortData.Add(HealthPerson);
                        break;
                    }
                    case "lokalområde":
                    {
                        string LocalAreaName="";
                        if (CO.localArea.HasValue)
                        {
                            // Unlike the person lookup, the key is not checked first; a null
                            // result is handled below.
                            LocalAreaObject localArea = (LocalAreaObject) localareas.GetDataObjectByKey(CO.localArea.Value.ToString());
                            
                            if(localArea!=null)
                            {
                                LocalAreaName = localArea.Name;
                            }
                            else
                            {
                                // An unknown area id shows "Error" and logs the child id and area
                                // id, while a child with no area gets an empty cell.
                                LocalAreaName = "Error";
                                log.WarnFormat("Localarea can not be displayed in searchresult, it doesn't exist. childid={0}, localareaid={1}", CO.ChildId, CO.localArea.Value);
                            }
                                

                        }
                                                                    
                        ColumnText.Add(LocalAreaName);
                        SortData.Add(LocalAreaName);
                        break;
                    }
                    case "distrikt":
                    {
                        string districtName="";
                        if (CO.District.HasValue)
                        {
                            // Same handling as local area: no id gives an empty cell, an id
                            // missing from the list gives "Error" plus a warning.
                            DistrictObject district = (DistrictObject) districts.GetDataObjectByKey(CO.District.Value.ToString());
                            if (district != null)
                            {
                                districtName = district.Name;
                            }
                            else
                            {
                                districtName = "Error";
                                log.WarnFormat("District can not be displayed in searchresult, it doesn't exist. childid={0}, districtid={1}", CO.ChildId, CO.District.Value);
                            }
                        }
                        ColumnText.Add(districtName);
                        SortData.Add(districtName);
                        break;
                    }
                    case "kategori":
                    {
                        string CategoryText = "";
                        if (CO.FamilyCategory.HasValue)
                        {
                            // The category id, turned to a string, is looked up in the
                            // "familieKategori" keyword list to get its display text.
                            CategoryText = DataManagerFactory.keywordManager["familieKategori"].GetItemText(Convert.ToString(CO.FamilyCategory.Value.ToString()));
                        }
                        ColumnText.Add(CategoryText);
                        SortData.Add(CategoryText);
                        break;
                    }
                    case CONST_COLUMNHEADERLABEL_ZIP:
                        ColumnText.Add(CO.PersonZip.HasValue? CO.PersonZip.Value.ToString():"");
                        // The nullable zip itself is the sort value, so a child without one sorts
                        // on a null while showing an empty cell.
                        SortData.Add(CO.PersonZip);
                        break;
                    case CONST_COLUMNHEADERLABEL_LATESTACTIVITY:
                    {
                        if (CO.LastVisit.HasValue)
                        {
                            // Shown as day-month-year hours:minutes, but sorted on the DateTime so
                            // order is chronological rather than textual.
                            ColumnText.Add(CO.LastVisit.Value.ToString("dd-MM-yyyy HH:mm"));
                            SortData.Add(CO.LastVisit.Value);
                        }
                        else
                        {
                            ColumnText.Add("");
                            // DateTime.MinValue makes children with no visit sort before any real
                            // visit in ascending order.
                            SortData.Add(DateTime.MinValue);
                        }                        
                        break;
                    }
                    default:
                        // An unrecognised header still adds one entry to each list, keeping later
                        // columns aligned with their headers.
                        ColumnText.Add("?");
                        SortData.Add("?");
                        break;
                }
            }
            // Hands the display texts and sort values, both in header order, to the row.
            CLVI.Populate(ColumnText, SortData);
        }

        #endregion
    }
}
