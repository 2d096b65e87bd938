/*
 * Exposes a dentist record as a person. The phone and notification flags live in the inherited
 * Items map under the ITEM_ keys, and DatabaseField ties them to columns. Local areas come from
 * matching the clinic relations against a local-area list that is cached statically for all
 * instances.
 */
using System.Collections.Generic;
using System.Reflection;

using PrireRel.ObdeRa.LocalArea.DL;

namespace PrireRel.ObdeRa.Person.DL
{
   public class PersonObject : General.DentistObject
   {
      public const string ITEM_PERSON_PHONE = "phone";
      public const string ITEM_ALLOW_NOTIFICATIONS = "allowNotifications";
      public const string ITEM_ALLOW_REMINDERS = "allowReminders";

      public PersonObject() : base() { }
      
      [DatabaseField("phone")]
      public string Phone
      {
         get { return (string)Items[ITEM_PERSON_PHONE]; }
         set { Items[ITEM_PERSON_PHONE] = value; }
      }

      public List<LocalAreaObject> LocalAreas
      {
         get
         {
            // Loaded on first access and never reloaded in this class, so local areas added later
            // are not found.
            if (localAreasDataList == null)
            {
               localAreasDataList = Data.DataManagerFactory.localAreaDataManager.GetDataList();
            }

            List<LocalAreaObject> connectedClinics = new List<LocalAreaObject>();

            foreach (General.DentistClinicRelationObject relationObject in DentistClinicRelations)
            {
               // Matched by the id's string form; misses are logged and skipped, so the result can
               // be shorter than the relations.
               LocalAreaObject clinic = (LocalAreaObject)localAreasDataList.GetDataObjectByKey(relationObject.ClinicId.ToString());
               if (clinic == null)
               {
                  log.Warn("dentist connected to a local area that was missing");
                  continue;
               }
                
               connectedClinics.Add(clinic);
            }
            return connectedClinics;
         }
      }

      public List<LocalAreaObject> ActiveLocalAreas
      {
         get
         {
            List<LocalAreaObject> connectedClinics = new List<LocalAreaObject>();
            // Each active clinic is cast to LocalAreaObject, so any other element type throws.
            foreach (LocalAreaObject clinic in ActiveClinics(Data.DataManagerFactory.localAreaDataManager))
            {
               connectedClinics.Add(clinic);
            }
            return connectedClinics;
         }
      }

      public int Id
      {
         // Same value as DentistId; there is no separate person key.
         get { return DentistId; }
      }

      [DatabaseField("allowNotifications")]
      public bool AllowNotifications
      {
         // A null stored value makes this cast throw.
         get { return (bool)Items[ITEM_ALLOW_NOTIFICATIONS]; }
         set { Items[ITEM_ALLOW_NOTIFICATIONS] = value; }
      }
      [DatabaseField("allowReminders")]
      public bool AllowReminders
      {
         get { return (bool)Items[ITEM_ALLOW_REMINDERS]; }
         set { Items[ITEM_ALLOW_REMINDERS] = value; }
      }

      static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
      static PrireRel.Data.DataList localAreasDataList = null;
   }
}
