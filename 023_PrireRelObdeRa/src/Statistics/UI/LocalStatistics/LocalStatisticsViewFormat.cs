/*
 * Turns one statistic row into list-view cells, one per column header, chosen by the header text
 * in lower case. The local area, district and person ids are shown as names looked up in lists
 * loaded once when the format is built. Each cell's text is also stored as its tag.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.District.DL;

namespace PrireRel.ObdeRa.Statistics.UI.LocalStatistics
{
    public class LocalStatisticsViewFormat : ListViewFormat
    {
        /// <summary>
        /// Loaded without an isActive filter, so rows that point to inactive records still show a
        /// name.
        /// </summary>
        DataList localAreas, districts, persons;

        public LocalStatisticsViewFormat()
            : base()
        {

            // Loaded once per format instance; records added after this stay unknown and show as
            // "?".
            localAreas = DataManagerFactory.localAreaDataManager.GetDataList();
            districts = DataManagerFactory.districtDataManager.GetDataList();
            persons = DataManagerFactory.personDataManager.GetDataList();

        }

        /// <summary>
        /// Builds text and tag lists in the order of ColumnHeaders and hands both to the item, so
        /// columns and cells stay aligned.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            // The item's Tag must be a StatChildObject; the list is filled with such rows by the
            // search.
            StatChildObject statchild = (StatChildObject)CLVI.Tag;
            List<string> _subItems = new List<string>();
            List<object> _tags = new List<object>();

            foreach (ColumnHeader column in this.ColumnHeaders)
            {
                // Header text is lowered first, so "CPR" and "cpr" both match the "cpr" case.
                switch (column.Text.ToLower())
                {
                    case "cpr":
                        // The CPR text is formatted by MassageCPRString before it is shown, and
                        // the same formatted text is kept as the tag.
                        _subItems.Add(Formatter.MassageCPRString(statchild.cpr));
                        _tags.Add(Formatter.MassageCPRString(statchild.cpr));
                        
                        break;

                    case "navn":
                        // The full name is first and last name joined by one space, e.g. "Anna"
                        // and "Holm" give "Anna Holm".
                        _subItems.Add(statchild.firstName + " " + statchild.lastName);
                        _tags.Add(statchild.firstName + " " + statchild.lastName);
                        
                        break;

                    case "fornavn":
                        _subItems.Add(statchild.firstName);
                        _tags.Add(statchild.firstName);
                        
                        break;

                    case "efternavn":
                        _subItems.Add(statchild.lastName);
                        _tags.Add(statchild.lastName);
                        
                        break;

                    case "lokalområde":
                        // A null id gives an empty cell and an id with no matching area gives "?",
                        // so a blank and an unknown reference look different.
                        if (statchild.LocalArea != null)
                        {
                            LocalAreaObject ada = (LocalAreaObject)localAreas.GetDataObjectByKey(statchild.LocalArea.ToString());
                            if (ada != null)
                            {
                                _subItems.Add(ada.Name);
                                _tags.Add(ada.Name);
                            }
                            else
                            {
                                _subItems.Add("?");
                                _tags.Add("?");
                            }
                        }
                        else
                        {
                            _subItems.Add("");
                            _tags.Add("");
                        }
                        break;

                    case "distrikt":
                        // District cells use the same rules: empty for no id, "?" for an id not
                        // among the loaded districts.
                        if (statchild.District != null)
                        {
                            DistrictObject district = (DistrictObject)districts.GetDataObjectByKey(statchild.District.ToString());

                            if (district != null)
                            {
                                _subItems.Add(district.Name);
                                _tags.Add(district.Name);
                            }
                            else
                            {
                                _subItems.Add("?");
                                _tags.Add("?");
                            }
                        }
                        else
                        {
                            _subItems.Add("");
                            _tags.Add("");
                        }
                        break;

                    case "fagperson":
                        // Person cells use the same rules: empty for no id, "?" for an id not
                        // among the loaded persons.
                        if (statchild.HealthcarePerson != null)
                        {
                            PersonObject person = (PersonObject)persons.GetDataObjectByKey(statchild.HealthcarePerson.ToString());

                            if (person != null)
                            {
                                _subItems.Add(person.Name);
                                _tags.Add(person.Name);
                            }
                            else
                            {
                                _subItems.Add("?");
                                _tags.Add("?");
                            }
                        }
                        else
                        {
                            _subItems.Add("");
                            _tags.Add("");
                        }
                        break;
                    // An unknown header still adds a "?" cell, so the later columns do not shift
                    // left.
                    default:
                        _subItems.Add("?");
                        _tags.Add("?");
                        break;
                }
            }
            // The text and tag lists always have the same length, one entry per column.
            CLVI.Populate(_subItems, _tags);

        }
    }
}
