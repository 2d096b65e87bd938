/*
 * Fills one list-view row for an activity by walking the column headers in order, matching each
 * header's text, and adding a display string and a matching value to two parallel lists. Ids on
 * the activity are resolved to names through lookup lists and keywords that the constructor loads
 * once. After the columns are built, the row colour is chosen from the status id and the row is
 * populated. If there is an address column and the activity's person has address protection, that
 * one cell is recoloured.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.District.DL;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Activity.UI.ViewActivities
{
    /// <summary>
    /// Formats activity rows for the list view and keeps the lookup data in fields, so Populate
    /// does not go back to the data managers for each row.
    /// </summary>
    public class ActivitiesListViewFormat : ListViewFormat
    {
        // cached data
        DataList persons, activityTypes, districts, localAreas;
        /// <summary>
        /// Both keywords come from the keyword manager, one through GetKeyword and one through the
        /// indexer, and are used to turn numeric ids into display text.
        /// </summary>
        Keyword keywordBookingStatus, keywordFamilyCategory;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Fetches the lookup lists and keywords once, so the constructor must run before any
        /// Populate call reads these fields.
        /// </summary>
        internal ActivitiesListViewFormat()
        {
            this.persons = DataManagerFactory.personDataManager.GetDataList();
            this.activityTypes = DataManagerFactory.activityTypeDataManager.GetDataList();
            this.districts = DataManagerFactory.districtDataManager.GetDataList();
            this.localAreas = DataManagerFactory.localAreaDataManager.GetDataList();
            this.keywordBookingStatus = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");
            this.keywordFamilyCategory = DataManagerFactory.keywordManager["familieKategori"];
        }

        /// <summary>
        /// CLVI.Tag must hold an ActivityObject, or the cast below throws.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            ActivityObject DO = (ActivityObject)CLVI.Tag;
            // text and data stay in step: each recognised column adds exactly one entry to each
            // list, and the two lists are handed together to CLVI.Populate.
            List<string> text = new List<string>();
            List<object> data = new List<object>();

            DateTime t;
            string s;
            // Holds the position of the "adresse" column for the highlighting after population; it
            // stays null when there is no such column.
            int? red_item_index = null;

            // Counts every header, including ones the switch ignores.
            int row_index = 0;
            foreach (ColumnHeader chItem in this.ColumnHeaders)
            {
                // Header text is lower-cased before matching, so "Dato" and "dato" both hit the
                // date case.
                switch (chItem.Text.ToLower())
                {
                    case "dato":
                        t = DO.StartTime;
                        s = t.ToString("dd-MM-yyyy");
                        text.Add(s);
                        // The date column keeps the DateTime itself as its value, while the start
                        // and end columns keep the formatted time string.
                        data.Add(t);
                        break;
                    case "start":
                        t = DO.StartTime;
                        s = t.ToString("HH:mm");
                        text.Add(s);
                        data.Add(s);
                        break;
                    case "slut":
                        // "?" stays in the cell when reading EndTime throws, because any exception
                        // there is swallowed.
                        s = "?";
                        try
                        {
                            DateTime endTimeValue = DO.EndTime;
                            s = endTimeValue.ToString("HH:mm");
                        }
                        catch (Exception){}
                        text.Add(s);
                        data.Add(s);
                        break;
                    case "type":
                        // The lookup lists are keyed by string, so the numeric TypeId is converted
                        // with ToString before the lookup.
                        s = ((ActivityTypeObject)activityTypes.GetDataObjectByKey(DO.TypeId.ToString())).Description;
                        text.Add(s);
                        data.Add(s);
                        break;
                    case "status":
                        string activityStatus = "";
                        try
                        {
                            // If the keyword cannot resolve the status, the cell stays empty and a
                            // warning names the booking id, status id and keyword id.
                            activityStatus = keywordBookingStatus.GetItemText(DO.StatusId.ToString());
                        }
                        catch
                        {
                            log.WarnFormat("Activity with id={0} could not resolve its status={1} from keyword {2}.", DO.BookingId, DO.StatusId, keywordBookingStatus.KeywordId);
                        }
                        text.Add(activityStatus);
                        data.Add(activityStatus);
                        break;
                    case "cpr-nr./id":
                        // The person columns are filled only when EntityId is set; otherwise each
                        // gets an empty string.
                        if (DO.EntityId != null) {
                            text.Add(Formatter.MassageCPRString(DO.EntityCpr));
                            // The value is a date derived from the CPR string by
                            // CprToDateNoExceptions. With no entity, DateTime.MinValue is stored
                            // instead.
                            data.Add(AgeCalculator.CprToDateNoExceptions(DO.EntityCpr));
                        } else {
                            text.Add("");
                            data.Add(DateTime.MinValue);
                        }
                        break;
                    case "navn":
                        if (DO.EntityId != null) {
                            text.Add(DO.EntityName);
                            data.Add(DO.EntityName);
                        } else {
                            text.Add("");
                            data.Add("");
                        }
                        break;
                    case "adresse":
                        // The index is recorded before the EntityId check, so it is set even for
                        // activities without a person.
                        red_item_index = row_index;
                        if (DO.EntityId != null)
                        {
                            text.Add(DO.EntityAddress);
                            data.Add(DO.EntityAddress);
                        }
                        else
                        {
                            text.Add("");
                            data.Add("");
                        }
                        break;
                    case "tlf.":
                        if (DO.EntityId != null)
                        {
                            text.Add(DO.EntityPhone);
                            data.Add(DO.EntityPhone);
                        }
                        else
                        {
                            text.Add("");
                            data.Add("");
                        }
                        break;
                    case "fagperson":
                        PersonObject personDataObject = (PersonObject)persons.GetDataObjectByKey(DO.PrimarySpecialistId.ToString());
                        text.Add(personDataObject.Name);
                        data.Add(personDataObject.Name);
                        break;
                    case "notat":
                        text.Add(DO.Notes);
                        data.Add(DO.Notes);
                        break;
                    case "ændret":
                        if (DO.LastModifiedDateTime != null)
                        {
                            PersonObject last_modified_by = (PersonObject)persons.GetDataObjectByKey(DO.LastModifiedByUserId.ToString());
                            // The cell reads as the dd-MM-yyyy HH:mm time followed by the
                            // modifier's initials in brackets, or "ukendt" when the user id is not
                            // found in the persons list.
                            text.Add($"{DO.LastModifiedDateTime.Value.ToString("dd-MM-yyyy HH:mm")} ({(last_modified_by != null ? last_modified_by.Initials : "ukendt")})");
                        }
                        else
                        {
                            text.Add("");
                        }
                        // The value is the nullable timestamp itself, so it is null when there is
                        // no modification time.
                        data.Add(DO.LastModifiedDateTime);
                        break;
                    case "lokalområde":
                        // The local area is resolved in two steps: the district is found by
                        // PrimaryDistrictId, then the local area by that district's ClinicId.
                        DistrictObject areaDistrict = (DistrictObject)districts.GetDataObjectByKey(DO.PrimaryDistrictId.ToString());
                        if (areaDistrict != null)
                        {
                            LocalAreaObject localArea = (LocalAreaObject)localAreas.GetDataObjectByKey(areaDistrict.ClinicId.ToString());
                            text.Add(localArea.Name);
                            data.Add(localArea.Name);
                        }
                        else
                        {
                            text.Add("");
                            data.Add("");
                        }
                        break;
                    case "distrikt":
                        // The same district lookup as above, but the district's own name is shown.
                        // An unknown district gives an empty cell.
                        DistrictObject district = (DistrictObject)districts.GetDataObjectByKey(DO.PrimaryDistrictId.ToString());
                        if (district != null)
                        {
                            text.Add(district.Name);
                            data.Add(district.Name);
                        }
                        else {
                            text.Add("");
                            data.Add("");
                        }
                        break;
                    case "kategori":
                        string category = "";
                        // The category stays empty when ChildFamilyCategory is null or when the
                        // keyword lookup throws; the latter also logs a warning.
                        if (DO.ChildFamilyCategory != null)
                        {
                            try
                            {
                                category = keywordFamilyCategory.GetItemText(DO.ChildFamilyCategory.Value.ToString());
                            }
                            catch
                            {
                                log.WarnFormat("Activity with id={0} could not resolve its childFamilyCategory={1} from keyword {2}.", DO.BookingId, DO.ChildFamilyCategory.Value, keywordFamilyCategory.KeywordId);
                            }
                        }
                        text.Add(category);
                        data.Add(category);
                        break;
                    default:
                        break;
                }
                row_index++;
            }
            // A status below 100 colours the row orange, and 600 or above makes it grey
            // (100,100,100). For example, 50 gives orange, 600 gives grey, and 300 keeps the
            // existing colour.
            if (DO.StatusId<100) {
                CLVI.ForeColor = Colors.SundOrange;
            }
            if (DO.StatusId>=600) {
                CLVI.ForeColor = Color.FromArgb(100, 100, 100);
            }
            CLVI.Populate(text, data);

            // Address highlighting needs three things: an address column exists, the activity has
            // a person, and that person's address is protected.
            if (red_item_index != null)
            {
                if (DO.EntityId != null && DO.EntityAddressProtection) {
                    // With UseItemStyleForSubItems off, WinForms draws each sub-item with its own
                    // style. The loop therefore first copies the row's colours and font onto every
                    // sub-item so the row looks unchanged.
                    CLVI.UseItemStyleForSubItems = false;
                    foreach (ListViewItem.ListViewSubItem v in CLVI.SubItems) {
                        v.BackColor = CLVI.BackColor;
                        v.ForeColor = CLVI.ForeColor;
                        v.Font = CLVI.Font;
                    }
                    // Only the address cell is then turned orange, using the position recorded
                    // during the column loop.
                    CLVI.SubItems[red_item_index.Value].ForeColor = Colors.SundOrange;
                    
                }
                
            }

        }
    }
}
